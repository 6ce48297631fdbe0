<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNSCBody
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
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblFldInterimCertNo As System.Windows.Forms.Label
    Friend WithEvents lblFldDate As System.Windows.Forms.Label
    Friend WithEvents textbox As System.Windows.Forms.Label
    Public WithEvents txtFldInterimPayment As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtFldIsInterim As SynoNia.CAFgen_Button
    Friend WithEvents lblPoundPanel1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNSCBody))
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.txtFldIsInterim = New SynoNia.CAFgen_Button()
        Me.TextBox5 = New System.Windows.Forms.Label()
        Me.lblFldDate = New System.Windows.Forms.Label()
        Me.lblFldInterimCertNo = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.txtClause = New System.Windows.Forms.Label()
        Me.textbox = New System.Windows.Forms.Label()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lblPoundPanel1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFldInterimPayment = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlLeft.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.txtFldIsInterim)
        Me.pnlLeft.Controls.Add(Me.TextBox5)
        Me.pnlLeft.Controls.Add(Me.lblFldDate)
        Me.pnlLeft.Controls.Add(Me.lblFldInterimCertNo)
        Me.pnlLeft.Controls.Add(Me.Label11)
        Me.pnlLeft.Controls.Add(Me.Label10)
        Me.pnlLeft.Controls.Add(Me.TextBox7)
        Me.pnlLeft.Controls.Add(Me.TextBox4)
        Me.pnlLeft.Controls.Add(Me.TextBox3)
        Me.pnlLeft.Controls.Add(Me.TextBox2)
        Me.pnlLeft.Controls.Add(Me.txtClause)
        Me.pnlLeft.Controls.Add(Me.textbox)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(520, 168)
        Me.pnlLeft.TabIndex = 0
        '
        'txtFldIsInterim
        '
        Me.txtFldIsInterim.BackColor = System.Drawing.Color.DimGray
        Me.txtFldIsInterim.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.txtFldIsInterim.Caption = ""
        Me.txtFldIsInterim.Elipses = True
        Me.txtFldIsInterim.ForeColor = System.Drawing.Color.Black
        Me.txtFldIsInterim.IsForMainContractor = False
        Me.txtFldIsInterim.IsReallyIssued = True
        Me.txtFldIsInterim.Issued = False
        Me.txtFldIsInterim.Location = New System.Drawing.Point(72, 112)
        Me.txtFldIsInterim.Name = "txtFldIsInterim"
        Me.txtFldIsInterim.Size = New System.Drawing.Size(120, 20)
        Me.txtFldIsInterim.TabIndex = 0
        '
        'TextBox5
        '
        Me.TextBox5.AutoSize = True
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.Black
        Me.TextBox5.Location = New System.Drawing.Point(200, 112)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(232, 16)
        Me.TextBox5.TabIndex = 78
        Me.TextBox5.Text = "payment of ......................................."
        '
        'lblFldDate
        '
        Me.lblFldDate.BackColor = System.Drawing.Color.Transparent
        Me.lblFldDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFldDate.ForeColor = System.Drawing.Color.Black
        Me.lblFldDate.Location = New System.Drawing.Point(224, 80)
        Me.lblFldDate.Name = "lblFldDate"
        Me.lblFldDate.Size = New System.Drawing.Size(152, 16)
        Me.lblFldDate.TabIndex = 76
        '
        'lblFldInterimCertNo
        '
        Me.lblFldInterimCertNo.BackColor = System.Drawing.Color.Transparent
        Me.lblFldInterimCertNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFldInterimCertNo.ForeColor = System.Drawing.Color.Black
        Me.lblFldInterimCertNo.Location = New System.Drawing.Point(144, 80)
        Me.lblFldInterimCertNo.Name = "lblFldInterimCertNo"
        Me.lblFldInterimCertNo.Size = New System.Drawing.Size(32, 16)
        Me.lblFldInterimCertNo.TabIndex = 75
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(224, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 1)
        Me.Label11.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(136, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 1)
        Me.Label10.TabIndex = 21
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.Black
        Me.TextBox7.Location = New System.Drawing.Point(16, 136)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(176, 16)
        Me.TextBox7.TabIndex = 12
        Me.TextBox7.Text = "which is to be paid to you."
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(16, 112)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(56, 16)
        Me.TextBox4.TabIndex = 9
        Me.TextBox4.Text = "includes"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(184, 80)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(56, 16)
        Me.TextBox3.TabIndex = 8
        Me.TextBox3.Text = "dated"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(16, 80)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(160, 16)
        Me.TextBox2.TabIndex = 7
        Me.TextBox2.Text = "Interim Certificate no."
        '
        'txtClause
        '
        Me.txtClause.BackColor = System.Drawing.Color.White
        Me.txtClause.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClause.ForeColor = System.Drawing.Color.Black
        Me.txtClause.Location = New System.Drawing.Point(16, 48)
        Me.txtClause.Name = "txtClause"
        Me.txtClause.Size = New System.Drawing.Size(368, 16)
        Me.txtClause.TabIndex = 6
        Me.txtClause.Text = "I/we hereby certify that I/we have directed the Contractor that"
        '
        'textbox
        '
        Me.textbox.BackColor = System.Drawing.Color.White
        Me.textbox.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox.ForeColor = System.Drawing.Color.Black
        Me.textbox.Location = New System.Drawing.Point(16, 16)
        Me.textbox.Name = "textbox"
        Me.textbox.Size = New System.Drawing.Size(360, 16)
        Me.textbox.TabIndex = 4
        Me.textbox.Text = "Under clause 35.13.1.1 of the above-mentioned Main Contract,"
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.lblPoundPanel1)
        Me.pnlRight.Controls.Add(Me.Label1)
        Me.pnlRight.Controls.Add(Me.txtFldInterimPayment)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(392, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(128, 168)
        Me.pnlRight.TabIndex = 1
        '
        'lblPoundPanel1
        '
        Me.lblPoundPanel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundPanel1.ForeColor = System.Drawing.Color.Black
        Me.lblPoundPanel1.Location = New System.Drawing.Point(8, 104)
        Me.lblPoundPanel1.Name = "lblPoundPanel1"
        Me.lblPoundPanel1.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundPanel1.TabIndex = 144
        Me.lblPoundPanel1.Text = "£"
        Me.lblPoundPanel1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 1)
        Me.Label1.TabIndex = 131
        '
        'txtFldInterimPayment
        '
        Me.txtFldInterimPayment.BackColor = System.Drawing.Color.White
        Me.txtFldInterimPayment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldInterimPayment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldInterimPayment.ForeColor = System.Drawing.Color.Black
        Me.txtFldInterimPayment.Location = New System.Drawing.Point(32, 104)
        Me.txtFldInterimPayment.MaxLength = 20
        Me.txtFldInterimPayment.Name = "txtFldInterimPayment"
        Me.txtFldInterimPayment.ReadOnly = True
        Me.txtFldInterimPayment.Size = New System.Drawing.Size(88, 14)
        Me.txtFldInterimPayment.TabIndex = 129
        Me.txtFldInterimPayment.TabStop = False
        Me.txtFldInterimPayment.Text = "0.00"
        Me.txtFldInterimPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ucNSCBody
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Name = "ucNSCBody"
        Me.Size = New System.Drawing.Size(520, 168)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
