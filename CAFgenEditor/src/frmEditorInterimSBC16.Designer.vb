<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorInterimSBC16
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

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentHeader1 As CAFgenEditor.ucPaymentHeader16
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentBodyTop1 As CAFgenEditor.ucPaymentBodyTop
    Friend WithEvents UcPaymentBodyBottom1 As CAFgenEditor.ucPaymentBodyBottom
    Friend WithEvents TextBox4 As System.Windows.Forms.Label
    Friend WithEvents txtRetention As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents txtCertificate As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtFldSubTotal As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtFldGrossValuation As System.Windows.Forms.Label
    Friend WithEvents txtFldRetention As SynoNia.CAFgen_Button
    Friend WithEvents contractDate As System.Windows.Forms.Label
    Friend WithEvents FormOfContract As System.Windows.Forms.Label
    Friend WithEvents txtClause As System.Windows.Forms.Label
    Public WithEvents pnlMain As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorInterimSBC16))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New CAFgenEditor.ucPaymentHeader16()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.UcPaymentBodyBottom1 = New CAFgenEditor.ucPaymentBodyBottom()
        Me.UcPaymentBodyTop1 = New CAFgenEditor.ucPaymentBodyTop()
        Me.pnlMiddleTop = New System.Windows.Forms.Panel()
        Me.contractDate = New System.Windows.Forms.Label()
        Me.FormOfContract = New System.Windows.Forms.Label()
        Me.txtClause = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtFldRetention = New SynoNia.CAFgen_Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFldSubTotal = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFldGrossValuation = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.Label()
        Me.txtRetention = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.txtCertificate = New System.Windows.Forms.Label()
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
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.UcPaymentHeader1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(774, 264)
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
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(774, 264)
        Me.UcPaymentHeader1.TabIndex = 0
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.UcPaymentBodyBottom1)
        Me.pnlMiddle.Controls.Add(Me.UcPaymentBodyTop1)
        Me.pnlMiddle.Controls.Add(Me.pnlMiddleTop)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 264)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(774, 627)
        Me.pnlMiddle.TabIndex = 1
        '
        'UcPaymentBodyBottom1
        '
        Me.UcPaymentBodyBottom1.BackColor = System.Drawing.Color.White
        Me.UcPaymentBodyBottom1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcPaymentBodyBottom1.Location = New System.Drawing.Point(0, 350)
        Me.UcPaymentBodyBottom1.Name = "UcPaymentBodyBottom1"
        Me.UcPaymentBodyBottom1.Size = New System.Drawing.Size(774, 171)
        Me.UcPaymentBodyBottom1.TabIndex = 2
        Me.UcPaymentBodyBottom1.TabStop = False
        '
        'UcPaymentBodyTop1
        '
        Me.UcPaymentBodyTop1.BackColor = System.Drawing.Color.White
        Me.UcPaymentBodyTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcPaymentBodyTop1.Location = New System.Drawing.Point(0, 200)
        Me.UcPaymentBodyTop1.Name = "UcPaymentBodyTop1"
        Me.UcPaymentBodyTop1.Size = New System.Drawing.Size(774, 150)
        Me.UcPaymentBodyTop1.TabIndex = 1
        Me.UcPaymentBodyTop1.TabStop = False
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.BackColor = System.Drawing.Color.White
        Me.pnlMiddleTop.Controls.Add(Me.contractDate)
        Me.pnlMiddleTop.Controls.Add(Me.FormOfContract)
        Me.pnlMiddleTop.Controls.Add(Me.txtClause)
        Me.pnlMiddleTop.Controls.Add(Me.Panel1)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox4)
        Me.pnlMiddleTop.Controls.Add(Me.txtRetention)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox3)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox2)
        Me.pnlMiddleTop.Controls.Add(Me.txtCertificate)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Size = New System.Drawing.Size(774, 200)
        Me.pnlMiddleTop.TabIndex = 0
        '
        'contractDate
        '
        Me.contractDate.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.contractDate.ForeColor = System.Drawing.Color.Black
        Me.contractDate.Location = New System.Drawing.Point(548, 15)
        Me.contractDate.Name = "contractDate"
        Me.contractDate.Size = New System.Drawing.Size(145, 16)
        Me.contractDate.TabIndex = 169
        Me.contractDate.TabStop = True
        Me.contractDate.Text = "88 September 8888 "
        '
        'FormOfContract
        '
        Me.FormOfContract.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormOfContract.ForeColor = System.Drawing.Color.Black
        Me.FormOfContract.Location = New System.Drawing.Point(323, 16)
        Me.FormOfContract.Name = "FormOfContract"
        Me.FormOfContract.Size = New System.Drawing.Size(83, 16)
        Me.FormOfContract.TabIndex = 168
        Me.FormOfContract.TabStop = True
        Me.FormOfContract.Text = "SBC"
        '
        'txtClause
        '
        Me.txtClause.BackColor = System.Drawing.Color.White
        Me.txtClause.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtClause.ForeColor = System.Drawing.Color.Black
        Me.txtClause.Location = New System.Drawing.Point(405, 15)
        Me.txtClause.Name = "txtClause"
        Me.txtClause.Size = New System.Drawing.Size(148, 19)
        Me.txtClause.TabIndex = 167
        Me.txtClause.Text = "Building Contract dated"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtFldRetention)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtFldSubTotal)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtFldGrossValuation)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(646, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 200)
        Me.Panel1.TabIndex = 0
        '
        'txtFldRetention
        '
        Me.txtFldRetention.BackColor = System.Drawing.Color.White
        Me.txtFldRetention.ButtonType = SynoNia.CAFgen_Button.button_type.Retention_Reimbursement
        Me.txtFldRetention.Caption = "0.00"
        Me.txtFldRetention.Elipses = True
        Me.txtFldRetention.IsForMainContractor = False
        Me.txtFldRetention.IsReallyIssued = True
        Me.txtFldRetention.Issued = False
        Me.txtFldRetention.Location = New System.Drawing.Point(16, 116)
        Me.txtFldRetention.Name = "txtFldRetention"
        Me.txtFldRetention.Size = New System.Drawing.Size(88, 21)
        Me.txtFldRetention.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 1)
        Me.Label3.TabIndex = 162
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 161
        Me.Label2.Text = "£"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldSubTotal
        '
        Me.txtFldSubTotal.BackColor = System.Drawing.Color.White
        Me.txtFldSubTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldSubTotal.ForeColor = System.Drawing.Color.Black
        Me.txtFldSubTotal.Location = New System.Drawing.Point(16, 151)
        Me.txtFldSubTotal.Name = "txtFldSubTotal"
        Me.txtFldSubTotal.Size = New System.Drawing.Size(88, 14)
        Me.txtFldSubTotal.TabIndex = 160
        Me.txtFldSubTotal.Text = "0.00"
        Me.txtFldSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 159
        Me.Label1.Text = "£"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(0, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "£"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldGrossValuation
        '
        Me.txtFldGrossValuation.BackColor = System.Drawing.Color.White
        Me.txtFldGrossValuation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldGrossValuation.ForeColor = System.Drawing.Color.Black
        Me.txtFldGrossValuation.Location = New System.Drawing.Point(16, 89)
        Me.txtFldGrossValuation.Name = "txtFldGrossValuation"
        Me.txtFldGrossValuation.Size = New System.Drawing.Size(88, 14)
        Me.txtFldGrossValuation.TabIndex = 156
        Me.txtFldGrossValuation.Text = "0.00"
        Me.txtFldGrossValuation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(350, 151)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox4.Size = New System.Drawing.Size(56, 16)
        Me.TextBox4.TabIndex = 162
        Me.TextBox4.Text = "Sub-total"
        Me.TextBox4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRetention
        '
        Me.txtRetention.BackColor = System.Drawing.Color.White
        Me.txtRetention.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetention.ForeColor = System.Drawing.Color.Black
        Me.txtRetention.Location = New System.Drawing.Point(70, 116)
        Me.txtRetention.Name = "txtRetention"
        Me.txtRetention.Size = New System.Drawing.Size(563, 16)
        Me.txtRetention.TabIndex = 3
        Me.txtRetention.Text = "Retention as detailed on the attached Statement of Retention ............"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(32, 116)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(44, 16)
        Me.TextBox3.TabIndex = 2
        Me.TextBox3.Text = "Less"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(32, 89)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(595, 19)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = "Gross valuation (calculation attached)......................................................" & _
    "................................................."
        '
        'txtCertificate
        '
        Me.txtCertificate.BackColor = System.Drawing.Color.White
        Me.txtCertificate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificate.ForeColor = System.Drawing.Color.Black
        Me.txtCertificate.Location = New System.Drawing.Point(17, 16)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(310, 27)
        Me.txtCertificate.TabIndex = 1
        Me.txtCertificate.Text = "This Interim Certificate is issued under the terms of the"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(774, 891)
        Me.pnlMain.TabIndex = 76
        '
        'frmEditorInterimSBC16
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 847)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorInterimSBC16"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
