<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFailProofBody
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents TextBox7 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents txtClause As System.Windows.Forms.Label
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblFldDate As System.Windows.Forms.Label
    Friend WithEvents textbox As System.Windows.Forms.Label
    Public WithEvents txtFldPayment As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtFldCertificateNo As SynoNia.CAFgen_Button
    Friend WithEvents lblPoundPanel1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFailProofBody))
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.txtFldCertificateNo = New SynoNia.CAFgen_Button()
        Me.lblFldDate = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.txtClause = New System.Windows.Forms.Label()
        Me.textbox = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lblPoundPanel1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFldPayment = New System.Windows.Forms.TextBox()
        Me.pnlLeft.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.txtFldCertificateNo)
        Me.pnlLeft.Controls.Add(Me.lblFldDate)
        Me.pnlLeft.Controls.Add(Me.Label11)
        Me.pnlLeft.Controls.Add(Me.TextBox7)
        Me.pnlLeft.Controls.Add(Me.TextBox4)
        Me.pnlLeft.Controls.Add(Me.TextBox3)
        Me.pnlLeft.Controls.Add(Me.TextBox2)
        Me.pnlLeft.Controls.Add(Me.txtClause)
        Me.pnlLeft.Controls.Add(Me.textbox)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(520, 160)
        Me.pnlLeft.TabIndex = 0
        '
        'txtFldCertificateNo
        '
        Me.txtFldCertificateNo.BackColor = System.Drawing.Color.White
        Me.txtFldCertificateNo.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.txtFldCertificateNo.Caption = ""
        Me.txtFldCertificateNo.Elipses = True
        Me.txtFldCertificateNo.ForeColor = System.Drawing.Color.Black
        Me.txtFldCertificateNo.IsForMainContractor = False
        Me.txtFldCertificateNo.IsReallyIssued = True
        Me.txtFldCertificateNo.Issued = False
        Me.txtFldCertificateNo.Location = New System.Drawing.Point(176, 96)
        Me.txtFldCertificateNo.Name = "txtFldCertificateNo"
        Me.txtFldCertificateNo.Size = New System.Drawing.Size(40, 21)
        Me.txtFldCertificateNo.TabIndex = 0
        '
        'lblFldDate
        '
        Me.lblFldDate.BackColor = System.Drawing.Color.Transparent
        Me.lblFldDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFldDate.ForeColor = System.Drawing.Color.Black
        Me.lblFldDate.Location = New System.Drawing.Point(264, 96)
        Me.lblFldDate.Name = "lblFldDate"
        Me.lblFldDate.Size = New System.Drawing.Size(120, 16)
        Me.lblFldDate.TabIndex = 76
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(264, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 1)
        Me.Label11.TabIndex = 22
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.Black
        Me.TextBox7.Location = New System.Drawing.Point(16, 128)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(352, 16)
        Me.TextBox7.TabIndex = 12
        Me.TextBox7.Text = "to be paid to the Nominated Sub-Contractor referred to above."
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(16, 96)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(176, 16)
        Me.TextBox4.TabIndex = 9
        Me.TextBox4.Text = "directed in Interim Certificate no."
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(224, 96)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(40, 16)
        Me.TextBox3.TabIndex = 8
        Me.TextBox3.Text = "dated"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(16, 64)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(392, 16)
        Me.TextBox2.TabIndex = 7
        Me.TextBox2.Text = "reasonable proof of the payment of............................................................" &
    "."
        '
        'txtClause
        '
        Me.txtClause.BackColor = System.Drawing.Color.White
        Me.txtClause.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClause.ForeColor = System.Drawing.Color.Black
        Me.txtClause.Location = New System.Drawing.Point(16, 48)
        Me.txtClause.Name = "txtClause"
        Me.txtClause.Size = New System.Drawing.Size(336, 16)
        Me.txtClause.TabIndex = 6
        Me.txtClause.Text = "I/we hereby certify that the Contractor has failed to provide"
        '
        'textbox
        '
        Me.textbox.BackColor = System.Drawing.Color.White
        Me.textbox.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox.ForeColor = System.Drawing.Color.Black
        Me.textbox.Location = New System.Drawing.Point(16, 16)
        Me.textbox.Name = "textbox"
        Me.textbox.Size = New System.Drawing.Size(368, 16)
        Me.textbox.TabIndex = 4
        Me.textbox.Text = "Under the terms of the above-mentioned Contract,"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.lblPoundPanel1)
        Me.pnlRight.Controls.Add(Me.Label1)
        Me.pnlRight.Controls.Add(Me.txtFldPayment)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(392, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(128, 160)
        Me.pnlRight.TabIndex = 1
        '
        'lblPoundPanel1
        '
        Me.lblPoundPanel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundPanel1.ForeColor = System.Drawing.Color.Black
        Me.lblPoundPanel1.Location = New System.Drawing.Point(8, 56)
        Me.lblPoundPanel1.Name = "lblPoundPanel1"
        Me.lblPoundPanel1.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundPanel1.TabIndex = 144
        Me.lblPoundPanel1.Text = "£"
        Me.lblPoundPanel1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 1)
        Me.Label1.TabIndex = 131
        '
        'txtFldPayment
        '
        Me.txtFldPayment.BackColor = System.Drawing.Color.White
        Me.txtFldPayment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldPayment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldPayment.ForeColor = System.Drawing.Color.Black
        Me.txtFldPayment.Location = New System.Drawing.Point(32, 56)
        Me.txtFldPayment.MaxLength = 20
        Me.txtFldPayment.Name = "txtFldPayment"
        Me.txtFldPayment.ReadOnly = True
        Me.txtFldPayment.Size = New System.Drawing.Size(88, 14)
        Me.txtFldPayment.TabIndex = 129
        Me.txtFldPayment.TabStop = False
        Me.txtFldPayment.Text = "0.00"
        Me.txtFldPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ucFailProofBody
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Name = "ucFailProofBody"
        Me.Size = New System.Drawing.Size(520, 160)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
