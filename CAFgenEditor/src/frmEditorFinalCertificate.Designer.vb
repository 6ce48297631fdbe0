<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFinalCertificate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFinalCertificate))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New CAFgenEditor.ucPaymentHeader()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlSum = New System.Windows.Forms.Panel()
        Me.pnlPaymentFooter2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAssociatedDoc = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UcPaymentFooter1 = New CAFgenEditor.ucPaymentFooter()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.UcFinalCertificateBody1 = New CAFgenEditor.ucFinalCertificateBody()
        Me.pnlMiddleTop = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPoundMiddle2 = New System.Windows.Forms.Label()
        Me.txtFldAmountPreviouslyCertified = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPoundMiddle3 = New System.Windows.Forms.Label()
        Me.txtFldAmountDifference = New System.Windows.Forms.TextBox()
        Me.lblPoundMiddle1 = New System.Windows.Forms.Label()
        Me.txtFldContractSumAdjusted = New System.Windows.Forms.TextBox()
        Me.txtCertificate = New System.Windows.Forms.Label()
        Me.txtBalance = New System.Windows.Forms.Label()
        Me.txtDifference = New System.Windows.Forms.Label()
        Me.txtContractSum = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlSum.SuspendLayout()
        Me.pnlPaymentFooter2.SuspendLayout()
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
        Me.pnlTop.Size = New System.Drawing.Size(530, 264)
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
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(530, 264)
        Me.UcPaymentHeader1.TabIndex = 0
        Me.UcPaymentHeader1.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.pnlSum)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlBottom.Location = New System.Drawing.Point(0, 633)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.pnlBottom.Size = New System.Drawing.Size(530, 103)
        Me.pnlBottom.TabIndex = 2
        '
        'pnlSum
        '
        Me.pnlSum.BackColor = System.Drawing.Color.Transparent
        Me.pnlSum.Controls.Add(Me.pnlPaymentFooter2)
        Me.pnlSum.Controls.Add(Me.UcPaymentFooter1)
        Me.pnlSum.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSum.Location = New System.Drawing.Point(1, 0)
        Me.pnlSum.Name = "pnlSum"
        Me.pnlSum.Size = New System.Drawing.Size(528, 112)
        Me.pnlSum.TabIndex = 67
        '
        'pnlPaymentFooter2
        '
        Me.pnlPaymentFooter2.BackColor = System.Drawing.Color.White
        Me.pnlPaymentFooter2.Controls.Add(Me.Label6)
        Me.pnlPaymentFooter2.Controls.Add(Me.Label5)
        Me.pnlPaymentFooter2.Controls.Add(Me.txtAssociatedDoc)
        Me.pnlPaymentFooter2.Controls.Add(Me.Label1)
        Me.pnlPaymentFooter2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPaymentFooter2.Location = New System.Drawing.Point(0, 0)
        Me.pnlPaymentFooter2.Name = "pnlPaymentFooter2"
        Me.pnlPaymentFooter2.Size = New System.Drawing.Size(528, 112)
        Me.pnlPaymentFooter2.TabIndex = 1
        Me.pnlPaymentFooter2.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(173, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "28 days after the due date."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(16, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(171, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Final date for payment is: "
        '
        'txtAssociatedDoc
        '
        Me.txtAssociatedDoc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssociatedDoc.Location = New System.Drawing.Point(19, 30)
        Me.txtAssociatedDoc.Multiline = True
        Me.txtAssociatedDoc.Name = "txtAssociatedDoc"
        Me.txtAssociatedDoc.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtAssociatedDoc.Size = New System.Drawing.Size(472, 46)
        Me.txtAssociatedDoc.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(559, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "The basis on which the above amounts have been calculated is set out in the follo" &
    "wing document:"
        '
        'UcPaymentFooter1
        '
        Me.UcPaymentFooter1.BackColor = System.Drawing.Color.White
        Me.UcPaymentFooter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPaymentFooter1.Location = New System.Drawing.Point(0, 0)
        Me.UcPaymentFooter1.Name = "UcPaymentFooter1"
        Me.UcPaymentFooter1.Size = New System.Drawing.Size(528, 112)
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
        Me.pnlMiddle.Size = New System.Drawing.Size(530, 369)
        Me.pnlMiddle.TabIndex = 0
        '
        'UcFinalCertificateBody1
        '
        Me.UcFinalCertificateBody1.BackColor = System.Drawing.Color.White
        Me.UcFinalCertificateBody1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcFinalCertificateBody1.Location = New System.Drawing.Point(1, 183)
        Me.UcFinalCertificateBody1.Name = "UcFinalCertificateBody1"
        Me.UcFinalCertificateBody1.Size = New System.Drawing.Size(528, 168)
        Me.UcFinalCertificateBody1.TabIndex = 1
        Me.UcFinalCertificateBody1.TabStop = False
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.BackColor = System.Drawing.Color.White
        Me.pnlMiddleTop.Controls.Add(Me.Panel1)
        Me.pnlMiddleTop.Controls.Add(Me.txtCertificate)
        Me.pnlMiddleTop.Controls.Add(Me.txtBalance)
        Me.pnlMiddleTop.Controls.Add(Me.txtDifference)
        Me.pnlMiddleTop.Controls.Add(Me.txtContractSum)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(1, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Size = New System.Drawing.Size(528, 183)
        Me.pnlMiddleTop.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle2)
        Me.Panel1.Controls.Add(Me.txtFldAmountPreviouslyCertified)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle3)
        Me.Panel1.Controls.Add(Me.txtFldAmountDifference)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle1)
        Me.Panel1.Controls.Add(Me.txtFldContractSumAdjusted)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(400, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 183)
        Me.Panel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 1)
        Me.Label2.TabIndex = 168
        '
        'lblPoundMiddle2
        '
        Me.lblPoundMiddle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle2.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle2.Location = New System.Drawing.Point(0, 107)
        Me.lblPoundMiddle2.Name = "lblPoundMiddle2"
        Me.lblPoundMiddle2.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle2.TabIndex = 167
        Me.lblPoundMiddle2.Text = "£"
        Me.lblPoundMiddle2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldAmountPreviouslyCertified
        '
        Me.txtFldAmountPreviouslyCertified.BackColor = System.Drawing.Color.White
        Me.txtFldAmountPreviouslyCertified.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldAmountPreviouslyCertified.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldAmountPreviouslyCertified.ForeColor = System.Drawing.Color.Black
        Me.txtFldAmountPreviouslyCertified.Location = New System.Drawing.Point(16, 107)
        Me.txtFldAmountPreviouslyCertified.Name = "txtFldAmountPreviouslyCertified"
        Me.txtFldAmountPreviouslyCertified.ReadOnly = True
        Me.txtFldAmountPreviouslyCertified.Size = New System.Drawing.Size(88, 14)
        Me.txtFldAmountPreviouslyCertified.TabIndex = 1
        Me.txtFldAmountPreviouslyCertified.TabStop = False
        Me.txtFldAmountPreviouslyCertified.Text = "0.00"
        Me.txtFldAmountPreviouslyCertified.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 1)
        Me.Label4.TabIndex = 164
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 1)
        Me.Label3.TabIndex = 162
        '
        'lblPoundMiddle3
        '
        Me.lblPoundMiddle3.BackColor = System.Drawing.Color.White
        Me.lblPoundMiddle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle3.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle3.Location = New System.Drawing.Point(0, 139)
        Me.lblPoundMiddle3.Name = "lblPoundMiddle3"
        Me.lblPoundMiddle3.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle3.TabIndex = 159
        Me.lblPoundMiddle3.Text = "£"
        Me.lblPoundMiddle3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldAmountDifference
        '
        Me.txtFldAmountDifference.BackColor = System.Drawing.Color.White
        Me.txtFldAmountDifference.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldAmountDifference.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldAmountDifference.ForeColor = System.Drawing.Color.Black
        Me.txtFldAmountDifference.Location = New System.Drawing.Point(16, 139)
        Me.txtFldAmountDifference.Name = "txtFldAmountDifference"
        Me.txtFldAmountDifference.ReadOnly = True
        Me.txtFldAmountDifference.Size = New System.Drawing.Size(88, 14)
        Me.txtFldAmountDifference.TabIndex = 158
        Me.txtFldAmountDifference.TabStop = False
        Me.txtFldAmountDifference.Text = "0.00"
        Me.txtFldAmountDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPoundMiddle1
        '
        Me.lblPoundMiddle1.BackColor = System.Drawing.Color.White
        Me.lblPoundMiddle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle1.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle1.Location = New System.Drawing.Point(0, 59)
        Me.lblPoundMiddle1.Name = "lblPoundMiddle1"
        Me.lblPoundMiddle1.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle1.TabIndex = 2
        Me.lblPoundMiddle1.Text = "£"
        Me.lblPoundMiddle1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldContractSumAdjusted
        '
        Me.txtFldContractSumAdjusted.BackColor = System.Drawing.Color.White
        Me.txtFldContractSumAdjusted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldContractSumAdjusted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldContractSumAdjusted.ForeColor = System.Drawing.Color.Black
        Me.txtFldContractSumAdjusted.Location = New System.Drawing.Point(16, 57)
        Me.txtFldContractSumAdjusted.MaxLength = 14
        Me.txtFldContractSumAdjusted.Name = "txtFldContractSumAdjusted"
        Me.txtFldContractSumAdjusted.Size = New System.Drawing.Size(88, 21)
        Me.txtFldContractSumAdjusted.TabIndex = 0
        Me.txtFldContractSumAdjusted.Text = "0.00"
        Me.txtFldContractSumAdjusted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCertificate
        '
        Me.txtCertificate.BackColor = System.Drawing.Color.White
        Me.txtCertificate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificate.ForeColor = System.Drawing.Color.Black
        Me.txtCertificate.Location = New System.Drawing.Point(16, 8)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(328, 32)
        Me.txtCertificate.TabIndex = 0
        Me.txtCertificate.Text = "This Final Certificate is issued under clause 30.8.1 of the above-mentioned Contr" &
    "act."
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.Color.White
        Me.txtBalance.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalance.ForeColor = System.Drawing.Color.Black
        Me.txtBalance.Location = New System.Drawing.Point(17, 137)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(380, 24)
        Me.txtBalance.TabIndex = 3
        Me.txtBalance.Text = "Difference between the above stated amounts .............................."
        '
        'txtDifference
        '
        Me.txtDifference.BackColor = System.Drawing.Color.White
        Me.txtDifference.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.txtDifference.ForeColor = System.Drawing.Color.Black
        Me.txtDifference.Location = New System.Drawing.Point(17, 79)
        Me.txtDifference.Name = "txtDifference"
        Me.txtDifference.Size = New System.Drawing.Size(377, 53)
        Me.txtDifference.TabIndex = 2
        Me.txtDifference.Text = "Total amounts previously certified for payment to the Contractor plus amount of a" &
    "ny advance payment ..............................................."
        Me.txtDifference.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtContractSum
        '
        Me.txtContractSum.BackColor = System.Drawing.Color.White
        Me.txtContractSum.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContractSum.ForeColor = System.Drawing.Color.Black
        Me.txtContractSum.Location = New System.Drawing.Point(19, 45)
        Me.txtContractSum.Name = "txtContractSum"
        Me.txtContractSum.Size = New System.Drawing.Size(375, 32)
        Me.txtContractSum.TabIndex = 1
        Me.txtContractSum.Text = "Contract sum adjusted as necessary ............................................."
        Me.txtContractSum.TextAlign = System.Drawing.ContentAlignment.BottomLeft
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
        Me.pnlMain.Size = New System.Drawing.Size(530, 736)
        Me.pnlMain.TabIndex = 75
        '
        'frmEditorFinalCertificate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(540, 783)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorFinalCertificate"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlSum.ResumeLayout(False)
        Me.pnlPaymentFooter2.ResumeLayout(False)
        Me.pnlPaymentFooter2.PerformLayout()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentHeader1 As CAFgenEditor.ucPaymentHeader
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlSum As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentFooter1 As CAFgenEditor.ucPaymentFooter
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents txtBalance As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtContractSum As System.Windows.Forms.Label
    Friend WithEvents txtCertificate As System.Windows.Forms.Label
    Friend WithEvents txtDifference As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtFldAmountPreviouslyCertified As System.Windows.Forms.TextBox
    Public WithEvents txtFldAmountDifference As System.Windows.Forms.TextBox
    Public WithEvents txtFldContractSumAdjusted As System.Windows.Forms.TextBox
    Friend WithEvents UcFinalCertificateBody1 As CAFgenEditor.ucFinalCertificateBody
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblPoundMiddle2 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle3 As System.Windows.Forms.Label
    Friend WithEvents pnlPaymentFooter2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAssociatedDoc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle1 As System.Windows.Forms.Label
End Class
