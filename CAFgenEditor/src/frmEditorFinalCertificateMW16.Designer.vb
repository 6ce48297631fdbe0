<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFinalCertificateMW16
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFinalCertificateMW16))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New ucPaymentHeader16()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.UcFinalCertificateBody1 = New ucFinalCertificateBody()
        Me.pnlMiddleTop = New System.Windows.Forms.Panel()
        Me.contractDate = New System.Windows.Forms.Label()
        Me.FormOfContract = New System.Windows.Forms.Label()
        Me.txtClause = New System.Windows.Forms.Label()
        Me.txtCertificate = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.Label()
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
        Me.txtNote2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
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
        Me.pnlTop.Size = New System.Drawing.Size(686, 264)
        Me.pnlTop.TabIndex = 0
        '
        'UcPaymentHeader1
        '
        Me.UcPaymentHeader1.BackColor = System.Drawing.Color.FromArgb(244, 243, 242)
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
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(686, 264)
        Me.UcPaymentHeader1.TabIndex = 0
        Me.UcPaymentHeader1.TabStop = False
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
        Me.pnlMiddle.Size = New System.Drawing.Size(686, 464)
        Me.pnlMiddle.TabIndex = 1
        '
        'UcFinalCertificateBody1
        '
        Me.UcFinalCertificateBody1.BackColor = System.Drawing.Color.White
        Me.UcFinalCertificateBody1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcFinalCertificateBody1.Location = New System.Drawing.Point(1, 160)
        Me.UcFinalCertificateBody1.Name = "UcFinalCertificateBody1"
        Me.UcFinalCertificateBody1.Size = New System.Drawing.Size(684, 168)
        Me.UcFinalCertificateBody1.TabIndex = 4
        Me.UcFinalCertificateBody1.TabStop = False
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.BackColor = System.Drawing.Color.White
        Me.pnlMiddleTop.Controls.Add(Me.contractDate)
        Me.pnlMiddleTop.Controls.Add(Me.FormOfContract)
        Me.pnlMiddleTop.Controls.Add(Me.txtClause)
        Me.pnlMiddleTop.Controls.Add(Me.txtCertificate)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox3)
        Me.pnlMiddleTop.Controls.Add(Me.Panel1)
        Me.pnlMiddleTop.Controls.Add(Me.txtNote2)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox1)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(1, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Size = New System.Drawing.Size(684, 160)
        Me.pnlMiddleTop.TabIndex = 0
        '
        'contractDate
        '
        Me.contractDate.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.contractDate.ForeColor = System.Drawing.Color.Black
        Me.contractDate.Location = New System.Drawing.Point(538, 16)
        Me.contractDate.Name = "contractDate"
        Me.contractDate.Size = New System.Drawing.Size(145, 16)
        Me.contractDate.TabIndex = 184
        Me.contractDate.TabStop = True
        Me.contractDate.Text = "88 September 8888 "
        '
        'FormOfContract
        '
        Me.FormOfContract.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormOfContract.ForeColor = System.Drawing.Color.Black
        Me.FormOfContract.Location = New System.Drawing.Point(300, 17)
        Me.FormOfContract.Name = "FormOfContract"
        Me.FormOfContract.Size = New System.Drawing.Size(83, 16)
        Me.FormOfContract.TabIndex = 183
        Me.FormOfContract.TabStop = True
        Me.FormOfContract.Text = "MW"
        '
        'txtClause
        '
        Me.txtClause.BackColor = System.Drawing.Color.White
        Me.txtClause.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtClause.ForeColor = System.Drawing.Color.Black
        Me.txtClause.Location = New System.Drawing.Point(391, 16)
        Me.txtClause.Name = "txtClause"
        Me.txtClause.Size = New System.Drawing.Size(149, 19)
        Me.txtClause.TabIndex = 182
        Me.txtClause.Text = "Building Contract dated"
        '
        'txtCertificate
        '
        Me.txtCertificate.BackColor = System.Drawing.Color.White
        Me.txtCertificate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificate.ForeColor = System.Drawing.Color.Black
        Me.txtCertificate.Location = New System.Drawing.Point(3, 17)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(310, 27)
        Me.txtCertificate.TabIndex = 181
        Me.txtCertificate.Text = "This Final Certificate is issued under the terms of the"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(30, 77)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(510, 33)
        Me.TextBox3.TabIndex = 169
        Me.TextBox3.Text = "Total amounts previously certified for payment and payments in respect of any payment notices"
        Me.TextBox3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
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
        Me.Panel1.Location = New System.Drawing.Point(556, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 160)
        Me.Panel1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 1)
        Me.Label2.TabIndex = 168
        '
        'lblPoundMiddle2
        '
        Me.lblPoundMiddle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle2.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle2.Location = New System.Drawing.Point(0, 93)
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
        Me.txtFldAmountPreviouslyCertified.Location = New System.Drawing.Point(16, 93)
        Me.txtFldAmountPreviouslyCertified.Name = "txtFldAmountPreviouslyCertified"
        Me.txtFldAmountPreviouslyCertified.ReadOnly = True
        Me.txtFldAmountPreviouslyCertified.Size = New System.Drawing.Size(88, 14)
        Me.txtFldAmountPreviouslyCertified.TabIndex = 166
        Me.txtFldAmountPreviouslyCertified.TabStop = False
        Me.txtFldAmountPreviouslyCertified.Text = "0.00"
        Me.txtFldAmountPreviouslyCertified.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 1)
        Me.Label4.TabIndex = 164
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 1)
        Me.Label3.TabIndex = 162
        '
        'lblPoundMiddle3
        '
        Me.lblPoundMiddle3.BackColor = System.Drawing.Color.White
        Me.lblPoundMiddle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle3.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle3.Location = New System.Drawing.Point(0, 127)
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
        Me.txtFldAmountDifference.Location = New System.Drawing.Point(16, 127)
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
        Me.lblPoundMiddle1.Location = New System.Drawing.Point(0, 52)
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
        Me.txtFldContractSumAdjusted.Location = New System.Drawing.Point(16, 52)
        Me.txtFldContractSumAdjusted.MaxLength = 14
        Me.txtFldContractSumAdjusted.Name = "txtFldContractSumAdjusted"
        Me.txtFldContractSumAdjusted.Size = New System.Drawing.Size(88, 21)
        Me.txtFldContractSumAdjusted.TabIndex = 0
        Me.txtFldContractSumAdjusted.Text = "0.00"
        Me.txtFldContractSumAdjusted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNote2
        '
        Me.txtNote2.BackColor = System.Drawing.Color.White
        Me.txtNote2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtNote2.ForeColor = System.Drawing.Color.Black
        Me.txtNote2.Location = New System.Drawing.Point(32, 44)
        Me.txtNote2.Name = "txtNote2"
        Me.txtNote2.Size = New System.Drawing.Size(518, 33)
        Me.txtNote2.TabIndex = 159
        Me.txtNote2.Text = "Contract sum adjusted, as described in accordance with the relevant provision (calculation attached) "
        Me.txtNote2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(32, 117)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(508, 26)
        Me.TextBox1.TabIndex = 168
        Me.TextBox1.Text = "Amount due ..................................."
        Me.TextBox1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(686, 728)
        Me.pnlMain.TabIndex = 75
        '
        'frmEditorFinalCertificateMW16
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(696, 816)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorFinalCertificateMW16"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentHeader1 As ucPaymentHeader16
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtFldAmountPreviouslyCertified As System.Windows.Forms.TextBox
    Public WithEvents txtFldAmountDifference As System.Windows.Forms.TextBox
    Public WithEvents txtFldContractSumAdjusted As System.Windows.Forms.TextBox
    Friend WithEvents UcFinalCertificateBody1 As ucFinalCertificateBody
    Friend WithEvents TextBox3 As System.Windows.Forms.Label
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblPoundMiddle2 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle3 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle1 As System.Windows.Forms.Label
    Friend WithEvents contractDate As System.Windows.Forms.Label
    Friend WithEvents FormOfContract As System.Windows.Forms.Label
    Friend WithEvents txtClause As System.Windows.Forms.Label
    Friend WithEvents txtCertificate As System.Windows.Forms.Label
    Friend WithEvents txtNote2 As System.Windows.Forms.Label
End Class
