<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReimbursementRecord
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

    Friend WithEvents pnlCertificateNum As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerCertificateNum As System.Windows.Forms.Panel
    Friend WithEvents pnlRecord As System.Windows.Forms.Panel
    Friend WithEvents txtCertificateNum As System.Windows.Forms.TextBox
    Friend WithEvents pnlDivider1 As System.Windows.Forms.Panel
    Friend WithEvents pnlCertificateDate As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerCertificateDate As System.Windows.Forms.Panel
    Friend WithEvents txtCertificateDate As System.Windows.Forms.TextBox
    Friend WithEvents pnlDivider3 As System.Windows.Forms.Panel
    Friend WithEvents pnlAdvancePayment As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerAdvancePayment As System.Windows.Forms.Panel
    Friend WithEvents txtAdvancePayment As System.Windows.Forms.TextBox
    Friend WithEvents pnlDivider5 As System.Windows.Forms.Panel
    Friend WithEvents pnlTotPreviousReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerTotPreviousReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider2 As System.Windows.Forms.Panel
    Friend WithEvents pnlAppReimbursement As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerAppReimbursement As System.Windows.Forms.Panel
    Friend WithEvents txtAppReimbursement As System.Windows.Forms.TextBox
    Friend WithEvents pnlDivider4 As System.Windows.Forms.Panel
    Friend WithEvents pnlCumulativeReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerCumulativeReimb As System.Windows.Forms.Panel
    Friend WithEvents txtCumulativeReimb As System.Windows.Forms.TextBox
    Friend WithEvents pnlDivider0 As System.Windows.Forms.Panel
    Friend WithEvents pnlOutstanding As System.Windows.Forms.Panel
    Friend WithEvents txtOutstanding As System.Windows.Forms.TextBox
    Friend WithEvents pnlInnerOutstanding As System.Windows.Forms.Panel
    Friend WithEvents txtTotPreviousReimb As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRecord = New System.Windows.Forms.Panel
        Me.pnlCertificateNum = New System.Windows.Forms.Panel
        Me.pnlInnerCertificateNum = New System.Windows.Forms.Panel
        Me.txtCertificateNum = New System.Windows.Forms.TextBox
        Me.pnlDivider1 = New System.Windows.Forms.Panel
        Me.pnlCertificateDate = New System.Windows.Forms.Panel
        Me.pnlInnerCertificateDate = New System.Windows.Forms.Panel
        Me.txtCertificateDate = New System.Windows.Forms.TextBox
        Me.pnlDivider3 = New System.Windows.Forms.Panel
        Me.pnlAdvancePayment = New System.Windows.Forms.Panel
        Me.pnlInnerAdvancePayment = New System.Windows.Forms.Panel
        Me.txtAdvancePayment = New System.Windows.Forms.TextBox
        Me.pnlDivider5 = New System.Windows.Forms.Panel
        Me.pnlTotPreviousReimb = New System.Windows.Forms.Panel
        Me.pnlInnerTotPreviousReimb = New System.Windows.Forms.Panel
        Me.txtTotPreviousReimb = New System.Windows.Forms.TextBox
        Me.pnlDivider2 = New System.Windows.Forms.Panel
        Me.pnlAppReimbursement = New System.Windows.Forms.Panel
        Me.pnlInnerAppReimbursement = New System.Windows.Forms.Panel
        Me.txtAppReimbursement = New System.Windows.Forms.TextBox
        Me.pnlDivider4 = New System.Windows.Forms.Panel
        Me.pnlCumulativeReimb = New System.Windows.Forms.Panel
        Me.pnlInnerCumulativeReimb = New System.Windows.Forms.Panel
        Me.txtCumulativeReimb = New System.Windows.Forms.TextBox
        Me.pnlDivider0 = New System.Windows.Forms.Panel
        Me.pnlOutstanding = New System.Windows.Forms.Panel
        Me.pnlInnerOutstanding = New System.Windows.Forms.Panel
        Me.txtOutstanding = New System.Windows.Forms.TextBox
        Me.pnlRecord.SuspendLayout()
        Me.pnlCertificateNum.SuspendLayout()
        Me.pnlInnerCertificateNum.SuspendLayout()
        Me.pnlCertificateDate.SuspendLayout()
        Me.pnlInnerCertificateDate.SuspendLayout()
        Me.pnlAdvancePayment.SuspendLayout()
        Me.pnlInnerAdvancePayment.SuspendLayout()
        Me.pnlTotPreviousReimb.SuspendLayout()
        Me.pnlInnerTotPreviousReimb.SuspendLayout()
        Me.pnlAppReimbursement.SuspendLayout()
        Me.pnlInnerAppReimbursement.SuspendLayout()
        Me.pnlCumulativeReimb.SuspendLayout()
        Me.pnlInnerCumulativeReimb.SuspendLayout()
        Me.pnlOutstanding.SuspendLayout()
        Me.pnlInnerOutstanding.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRecord
        '
        Me.pnlRecord.BackColor = System.Drawing.Color.DimGray
        Me.pnlRecord.Controls.Add(Me.pnlCertificateNum)
        Me.pnlRecord.Controls.Add(Me.pnlDivider1)
        Me.pnlRecord.Controls.Add(Me.pnlCertificateDate)
        Me.pnlRecord.Controls.Add(Me.pnlDivider3)
        Me.pnlRecord.Controls.Add(Me.pnlAdvancePayment)
        Me.pnlRecord.Controls.Add(Me.pnlDivider5)
        Me.pnlRecord.Controls.Add(Me.pnlTotPreviousReimb)
        Me.pnlRecord.Controls.Add(Me.pnlDivider2)
        Me.pnlRecord.Controls.Add(Me.pnlAppReimbursement)
        Me.pnlRecord.Controls.Add(Me.pnlDivider4)
        Me.pnlRecord.Controls.Add(Me.pnlCumulativeReimb)
        Me.pnlRecord.Controls.Add(Me.pnlDivider0)
        Me.pnlRecord.Controls.Add(Me.pnlOutstanding)
        Me.pnlRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRecord.DockPadding.All = 1
        Me.pnlRecord.Location = New System.Drawing.Point(1, 1)
        Me.pnlRecord.Name = "pnlRecord"
        Me.pnlRecord.Size = New System.Drawing.Size(518, 38)
        Me.pnlRecord.TabIndex = 9
        '
        'pnlCertificateNum
        '
        Me.pnlCertificateNum.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCertificateNum.Controls.Add(Me.pnlInnerCertificateNum)
        Me.pnlCertificateNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCertificateNum.Location = New System.Drawing.Point(1, 1)
        Me.pnlCertificateNum.Name = "pnlCertificateNum"
        Me.pnlCertificateNum.Size = New System.Drawing.Size(60, 36)
        Me.pnlCertificateNum.TabIndex = 20
        '
        'pnlInnerCertificateNum
        '
        Me.pnlInnerCertificateNum.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerCertificateNum.Controls.Add(Me.txtCertificateNum)
        Me.pnlInnerCertificateNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerCertificateNum.DockPadding.Bottom = 10
        Me.pnlInnerCertificateNum.DockPadding.Left = 5
        Me.pnlInnerCertificateNum.DockPadding.Right = 5
        Me.pnlInnerCertificateNum.DockPadding.Top = 10
        Me.pnlInnerCertificateNum.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerCertificateNum.Name = "pnlInnerCertificateNum"
        Me.pnlInnerCertificateNum.Size = New System.Drawing.Size(60, 36)
        Me.pnlInnerCertificateNum.TabIndex = 0
        '
        'txtCertificateNum
        '
        Me.txtCertificateNum.BackColor = System.Drawing.SystemColors.Control
        Me.txtCertificateNum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCertificateNum.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCertificateNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateNum.ForeColor = System.Drawing.Color.Black
        Me.txtCertificateNum.Location = New System.Drawing.Point(5, 10)
        Me.txtCertificateNum.MaxLength = 20
        Me.txtCertificateNum.Name = "txtCertificateNum"
        Me.txtCertificateNum.ReadOnly = True
        Me.txtCertificateNum.Size = New System.Drawing.Size(50, 14)
        Me.txtCertificateNum.TabIndex = 7
        Me.txtCertificateNum.TabStop = False
        Me.txtCertificateNum.Text = "1"
        '
        'pnlDivider1
        '
        Me.pnlDivider1.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider1.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider1.Location = New System.Drawing.Point(61, 1)
        Me.pnlDivider1.Name = "pnlDivider1"
        Me.pnlDivider1.Size = New System.Drawing.Size(1, 36)
        Me.pnlDivider1.TabIndex = 19
        '
        'pnlCertificateDate
        '
        Me.pnlCertificateDate.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCertificateDate.Controls.Add(Me.pnlInnerCertificateDate)
        Me.pnlCertificateDate.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCertificateDate.Location = New System.Drawing.Point(62, 1)
        Me.pnlCertificateDate.Name = "pnlCertificateDate"
        Me.pnlCertificateDate.Size = New System.Drawing.Size(75, 36)
        Me.pnlCertificateDate.TabIndex = 18
        '
        'pnlInnerCertificateDate
        '
        Me.pnlInnerCertificateDate.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerCertificateDate.Controls.Add(Me.txtCertificateDate)
        Me.pnlInnerCertificateDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerCertificateDate.DockPadding.Bottom = 10
        Me.pnlInnerCertificateDate.DockPadding.Left = 5
        Me.pnlInnerCertificateDate.DockPadding.Right = 5
        Me.pnlInnerCertificateDate.DockPadding.Top = 10
        Me.pnlInnerCertificateDate.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerCertificateDate.Name = "pnlInnerCertificateDate"
        Me.pnlInnerCertificateDate.Size = New System.Drawing.Size(75, 36)
        Me.pnlInnerCertificateDate.TabIndex = 1
        '
        'txtCertificateDate
        '
        Me.txtCertificateDate.BackColor = System.Drawing.SystemColors.Control
        Me.txtCertificateDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCertificateDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCertificateDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateDate.ForeColor = System.Drawing.Color.Black
        Me.txtCertificateDate.Location = New System.Drawing.Point(5, 10)
        Me.txtCertificateDate.MaxLength = 20
        Me.txtCertificateDate.Name = "txtCertificateDate"
        Me.txtCertificateDate.ReadOnly = True
        Me.txtCertificateDate.Size = New System.Drawing.Size(65, 14)
        Me.txtCertificateDate.TabIndex = 7
        Me.txtCertificateDate.TabStop = False
        Me.txtCertificateDate.Tag = ""
        Me.txtCertificateDate.Text = "01/01/04"
        Me.txtCertificateDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDivider3
        '
        Me.pnlDivider3.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider3.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider3.Location = New System.Drawing.Point(137, 1)
        Me.pnlDivider3.Name = "pnlDivider3"
        Me.pnlDivider3.Size = New System.Drawing.Size(1, 36)
        Me.pnlDivider3.TabIndex = 17
        '
        'pnlAdvancePayment
        '
        Me.pnlAdvancePayment.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAdvancePayment.Controls.Add(Me.pnlInnerAdvancePayment)
        Me.pnlAdvancePayment.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAdvancePayment.Location = New System.Drawing.Point(138, 1)
        Me.pnlAdvancePayment.Name = "pnlAdvancePayment"
        Me.pnlAdvancePayment.Size = New System.Drawing.Size(75, 36)
        Me.pnlAdvancePayment.TabIndex = 16
        '
        'pnlInnerAdvancePayment
        '
        Me.pnlInnerAdvancePayment.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerAdvancePayment.Controls.Add(Me.txtAdvancePayment)
        Me.pnlInnerAdvancePayment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerAdvancePayment.DockPadding.Bottom = 10
        Me.pnlInnerAdvancePayment.DockPadding.Left = 5
        Me.pnlInnerAdvancePayment.DockPadding.Right = 5
        Me.pnlInnerAdvancePayment.DockPadding.Top = 10
        Me.pnlInnerAdvancePayment.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerAdvancePayment.Name = "pnlInnerAdvancePayment"
        Me.pnlInnerAdvancePayment.Size = New System.Drawing.Size(75, 36)
        Me.pnlInnerAdvancePayment.TabIndex = 2
        '
        'txtAdvancePayment
        '
        Me.txtAdvancePayment.BackColor = System.Drawing.SystemColors.Control
        Me.txtAdvancePayment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAdvancePayment.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtAdvancePayment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvancePayment.ForeColor = System.Drawing.Color.Black
        Me.txtAdvancePayment.Location = New System.Drawing.Point(5, 10)
        Me.txtAdvancePayment.MaxLength = 10
        Me.txtAdvancePayment.Name = "txtAdvancePayment"
        Me.txtAdvancePayment.ReadOnly = True
        Me.txtAdvancePayment.Size = New System.Drawing.Size(65, 14)
        Me.txtAdvancePayment.TabIndex = 7
        Me.txtAdvancePayment.TabStop = False
        Me.txtAdvancePayment.Text = "0.00"
        Me.txtAdvancePayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDivider5
        '
        Me.pnlDivider5.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider5.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider5.Location = New System.Drawing.Point(213, 1)
        Me.pnlDivider5.Name = "pnlDivider5"
        Me.pnlDivider5.Size = New System.Drawing.Size(1, 36)
        Me.pnlDivider5.TabIndex = 15
        '
        'pnlTotPreviousReimb
        '
        Me.pnlTotPreviousReimb.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTotPreviousReimb.Controls.Add(Me.pnlInnerTotPreviousReimb)
        Me.pnlTotPreviousReimb.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTotPreviousReimb.Location = New System.Drawing.Point(214, 1)
        Me.pnlTotPreviousReimb.Name = "pnlTotPreviousReimb"
        Me.pnlTotPreviousReimb.Size = New System.Drawing.Size(75, 36)
        Me.pnlTotPreviousReimb.TabIndex = 14
        '
        'pnlInnerTotPreviousReimb
        '
        Me.pnlInnerTotPreviousReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerTotPreviousReimb.Controls.Add(Me.txtTotPreviousReimb)
        Me.pnlInnerTotPreviousReimb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerTotPreviousReimb.DockPadding.Bottom = 10
        Me.pnlInnerTotPreviousReimb.DockPadding.Left = 5
        Me.pnlInnerTotPreviousReimb.DockPadding.Right = 5
        Me.pnlInnerTotPreviousReimb.DockPadding.Top = 10
        Me.pnlInnerTotPreviousReimb.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerTotPreviousReimb.Name = "pnlInnerTotPreviousReimb"
        Me.pnlInnerTotPreviousReimb.Size = New System.Drawing.Size(75, 36)
        Me.pnlInnerTotPreviousReimb.TabIndex = 3
        '
        'txtTotPreviousReimb
        '
        Me.txtTotPreviousReimb.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotPreviousReimb.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotPreviousReimb.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTotPreviousReimb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotPreviousReimb.ForeColor = System.Drawing.Color.Black
        Me.txtTotPreviousReimb.Location = New System.Drawing.Point(5, 10)
        Me.txtTotPreviousReimb.MaxLength = 10
        Me.txtTotPreviousReimb.Name = "txtTotPreviousReimb"
        Me.txtTotPreviousReimb.ReadOnly = True
        Me.txtTotPreviousReimb.Size = New System.Drawing.Size(65, 14)
        Me.txtTotPreviousReimb.TabIndex = 7
        Me.txtTotPreviousReimb.TabStop = False
        Me.txtTotPreviousReimb.Text = "0.00"
        Me.txtTotPreviousReimb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDivider2
        '
        Me.pnlDivider2.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider2.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider2.Location = New System.Drawing.Point(289, 1)
        Me.pnlDivider2.Name = "pnlDivider2"
        Me.pnlDivider2.Size = New System.Drawing.Size(1, 36)
        Me.pnlDivider2.TabIndex = 13
        '
        'pnlAppReimbursement
        '
        Me.pnlAppReimbursement.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAppReimbursement.Controls.Add(Me.pnlInnerAppReimbursement)
        Me.pnlAppReimbursement.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAppReimbursement.Location = New System.Drawing.Point(290, 1)
        Me.pnlAppReimbursement.Name = "pnlAppReimbursement"
        Me.pnlAppReimbursement.Size = New System.Drawing.Size(75, 36)
        Me.pnlAppReimbursement.TabIndex = 12
        '
        'pnlInnerAppReimbursement
        '
        Me.pnlInnerAppReimbursement.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerAppReimbursement.Controls.Add(Me.txtAppReimbursement)
        Me.pnlInnerAppReimbursement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerAppReimbursement.DockPadding.Bottom = 10
        Me.pnlInnerAppReimbursement.DockPadding.Left = 5
        Me.pnlInnerAppReimbursement.DockPadding.Right = 5
        Me.pnlInnerAppReimbursement.DockPadding.Top = 10
        Me.pnlInnerAppReimbursement.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerAppReimbursement.Name = "pnlInnerAppReimbursement"
        Me.pnlInnerAppReimbursement.Size = New System.Drawing.Size(75, 36)
        Me.pnlInnerAppReimbursement.TabIndex = 4
        '
        'txtAppReimbursement
        '
        Me.txtAppReimbursement.BackColor = System.Drawing.SystemColors.Control
        Me.txtAppReimbursement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppReimbursement.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtAppReimbursement.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppReimbursement.ForeColor = System.Drawing.Color.Black
        Me.txtAppReimbursement.Location = New System.Drawing.Point(5, 10)
        Me.txtAppReimbursement.MaxLength = 10
        Me.txtAppReimbursement.Name = "txtAppReimbursement"
        Me.txtAppReimbursement.Size = New System.Drawing.Size(65, 21)
        Me.txtAppReimbursement.TabIndex = 0
        Me.txtAppReimbursement.Text = "0.00"
        Me.txtAppReimbursement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDivider4
        '
        Me.pnlDivider4.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider4.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider4.Location = New System.Drawing.Point(365, 1)
        Me.pnlDivider4.Name = "pnlDivider4"
        Me.pnlDivider4.Size = New System.Drawing.Size(1, 36)
        Me.pnlDivider4.TabIndex = 11
        '
        'pnlCumulativeReimb
        '
        Me.pnlCumulativeReimb.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCumulativeReimb.Controls.Add(Me.pnlInnerCumulativeReimb)
        Me.pnlCumulativeReimb.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCumulativeReimb.Location = New System.Drawing.Point(366, 1)
        Me.pnlCumulativeReimb.Name = "pnlCumulativeReimb"
        Me.pnlCumulativeReimb.Size = New System.Drawing.Size(75, 36)
        Me.pnlCumulativeReimb.TabIndex = 10
        '
        'pnlInnerCumulativeReimb
        '
        Me.pnlInnerCumulativeReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerCumulativeReimb.Controls.Add(Me.txtCumulativeReimb)
        Me.pnlInnerCumulativeReimb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerCumulativeReimb.DockPadding.Bottom = 10
        Me.pnlInnerCumulativeReimb.DockPadding.Left = 5
        Me.pnlInnerCumulativeReimb.DockPadding.Right = 5
        Me.pnlInnerCumulativeReimb.DockPadding.Top = 10
        Me.pnlInnerCumulativeReimb.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerCumulativeReimb.Name = "pnlInnerCumulativeReimb"
        Me.pnlInnerCumulativeReimb.Size = New System.Drawing.Size(75, 36)
        Me.pnlInnerCumulativeReimb.TabIndex = 5
        '
        'txtCumulativeReimb
        '
        Me.txtCumulativeReimb.BackColor = System.Drawing.SystemColors.Control
        Me.txtCumulativeReimb.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCumulativeReimb.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCumulativeReimb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCumulativeReimb.ForeColor = System.Drawing.Color.Black
        Me.txtCumulativeReimb.Location = New System.Drawing.Point(5, 10)
        Me.txtCumulativeReimb.MaxLength = 10
        Me.txtCumulativeReimb.Name = "txtCumulativeReimb"
        Me.txtCumulativeReimb.ReadOnly = True
        Me.txtCumulativeReimb.Size = New System.Drawing.Size(65, 14)
        Me.txtCumulativeReimb.TabIndex = 7
        Me.txtCumulativeReimb.TabStop = False
        Me.txtCumulativeReimb.Text = "0.00"
        Me.txtCumulativeReimb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDivider0
        '
        Me.pnlDivider0.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider0.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider0.Location = New System.Drawing.Point(441, 1)
        Me.pnlDivider0.Name = "pnlDivider0"
        Me.pnlDivider0.Size = New System.Drawing.Size(1, 36)
        Me.pnlDivider0.TabIndex = 7
        '
        'pnlOutstanding
        '
        Me.pnlOutstanding.BackColor = System.Drawing.SystemColors.Control
        Me.pnlOutstanding.Controls.Add(Me.pnlInnerOutstanding)
        Me.pnlOutstanding.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlOutstanding.Location = New System.Drawing.Point(442, 1)
        Me.pnlOutstanding.Name = "pnlOutstanding"
        Me.pnlOutstanding.Size = New System.Drawing.Size(75, 36)
        Me.pnlOutstanding.TabIndex = 4
        '
        'pnlInnerOutstanding
        '
        Me.pnlInnerOutstanding.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerOutstanding.Controls.Add(Me.txtOutstanding)
        Me.pnlInnerOutstanding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerOutstanding.DockPadding.Bottom = 10
        Me.pnlInnerOutstanding.DockPadding.Left = 5
        Me.pnlInnerOutstanding.DockPadding.Right = 5
        Me.pnlInnerOutstanding.DockPadding.Top = 10
        Me.pnlInnerOutstanding.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerOutstanding.Name = "pnlInnerOutstanding"
        Me.pnlInnerOutstanding.Size = New System.Drawing.Size(75, 36)
        Me.pnlInnerOutstanding.TabIndex = 6
        '
        'txtOutstanding
        '
        Me.txtOutstanding.BackColor = System.Drawing.SystemColors.Control
        Me.txtOutstanding.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOutstanding.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtOutstanding.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutstanding.ForeColor = System.Drawing.Color.Black
        Me.txtOutstanding.Location = New System.Drawing.Point(5, 10)
        Me.txtOutstanding.MaxLength = 10
        Me.txtOutstanding.Name = "txtOutstanding"
        Me.txtOutstanding.ReadOnly = True
        Me.txtOutstanding.Size = New System.Drawing.Size(65, 14)
        Me.txtOutstanding.TabIndex = 9
        Me.txtOutstanding.TabStop = False
        Me.txtOutstanding.Text = "0.00"
        Me.txtOutstanding.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ReimbursementRecord
        '
        Me.Controls.Add(Me.pnlRecord)
        Me.DockPadding.All = 1
        Me.Name = "ReimbursementRecord"
        Me.Size = New System.Drawing.Size(520, 40)
        Me.pnlRecord.ResumeLayout(False)
        Me.pnlCertificateNum.ResumeLayout(False)
        Me.pnlInnerCertificateNum.ResumeLayout(False)
        Me.pnlCertificateDate.ResumeLayout(False)
        Me.pnlInnerCertificateDate.ResumeLayout(False)
        Me.pnlAdvancePayment.ResumeLayout(False)
        Me.pnlInnerAdvancePayment.ResumeLayout(False)
        Me.pnlTotPreviousReimb.ResumeLayout(False)
        Me.pnlInnerTotPreviousReimb.ResumeLayout(False)
        Me.pnlAppReimbursement.ResumeLayout(False)
        Me.pnlInnerAppReimbursement.ResumeLayout(False)
        Me.pnlCumulativeReimb.ResumeLayout(False)
        Me.pnlInnerCumulativeReimb.ResumeLayout(False)
        Me.pnlOutstanding.ResumeLayout(False)
        Me.pnlInnerOutstanding.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
