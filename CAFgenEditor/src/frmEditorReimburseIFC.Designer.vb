<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorReimburseIFC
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
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents UcMiniHeader1 As ucMiniHeader
    Friend WithEvents pnlRecord As System.Windows.Forms.Panel
    Friend WithEvents pnlAdvancePayment As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerAdvancePayment As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider5 As System.Windows.Forms.Panel
    Friend WithEvents pnlTotPreviousReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerTotPreviousReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider2 As System.Windows.Forms.Panel
    Friend WithEvents pnlAppReimbursement As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerAppReimbursement As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider4 As System.Windows.Forms.Panel
    Friend WithEvents pnlCumulativeReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerCumulativeReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider0 As System.Windows.Forms.Panel
    Friend WithEvents pnlOutstanding As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerOutstanding As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlDivider1 As System.Windows.Forms.Panel
    Friend WithEvents pnlCertificateDate As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerCertificateDate As System.Windows.Forms.Panel
    Friend WithEvents lblCertifiateDate As System.Windows.Forms.Label
    Friend WithEvents pnlCertificateNum As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerCertificateNum As System.Windows.Forms.Panel
    Friend WithEvents lblCertificateNumber As System.Windows.Forms.Label
    Friend WithEvents pnlDivider3 As System.Windows.Forms.Panel
    Public WithEvents pnlMain As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorReimburseIFC))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcMiniHeader1 = New ucMiniHeader()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.pnlMiddleTop = New System.Windows.Forms.Panel()
        Me.pnlRecord = New System.Windows.Forms.Panel()
        Me.pnlDivider3 = New System.Windows.Forms.Panel()
        Me.pnlCertificateNum = New System.Windows.Forms.Panel()
        Me.pnlInnerCertificateNum = New System.Windows.Forms.Panel()
        Me.lblCertificateNumber = New System.Windows.Forms.Label()
        Me.pnlCertificateDate = New System.Windows.Forms.Panel()
        Me.pnlInnerCertificateDate = New System.Windows.Forms.Panel()
        Me.lblCertifiateDate = New System.Windows.Forms.Label()
        Me.pnlDivider1 = New System.Windows.Forms.Panel()
        Me.pnlAdvancePayment = New System.Windows.Forms.Panel()
        Me.pnlInnerAdvancePayment = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlDivider5 = New System.Windows.Forms.Panel()
        Me.pnlTotPreviousReimb = New System.Windows.Forms.Panel()
        Me.pnlInnerTotPreviousReimb = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlDivider2 = New System.Windows.Forms.Panel()
        Me.pnlAppReimbursement = New System.Windows.Forms.Panel()
        Me.pnlInnerAppReimbursement = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlDivider4 = New System.Windows.Forms.Panel()
        Me.pnlCumulativeReimb = New System.Windows.Forms.Panel()
        Me.pnlInnerCumulativeReimb = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlDivider0 = New System.Windows.Forms.Panel()
        Me.pnlOutstanding = New System.Windows.Forms.Panel()
        Me.pnlInnerOutstanding = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlMiddleTop.SuspendLayout()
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
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlTop.Controls.Add(Me.UcMiniHeader1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(542, 176)
        Me.pnlTop.TabIndex = 0
        '
        'UcMiniHeader1
        '
        Me.UcMiniHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.UcMiniHeader1.CertificateText = "Record of"
        Me.UcMiniHeader1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcMiniHeader1.DraftPosition = New System.Drawing.Point(152, 152)
        Me.UcMiniHeader1.Heading = "Reimbursement"
        Me.UcMiniHeader1.HeadingBottom = "of advance payment"
        Me.UcMiniHeader1.HeadingBottomLocation = New System.Drawing.Point(96, 71)
        Me.UcMiniHeader1.HeadingBottomSize = New System.Drawing.Size(228, 16)
        Me.UcMiniHeader1.HeadingBottomVisible = True
        Me.UcMiniHeader1.HeadingTop = "Record of"
        Me.UcMiniHeader1.HeadingTopSize = New System.Drawing.Size(104, 16)
        Me.UcMiniHeader1.HeadingTopVisible = True
        Me.UcMiniHeader1.HeadingVisible = True
        Me.UcMiniHeader1.Location = New System.Drawing.Point(0, 0)
        Me.UcMiniHeader1.LocationCertNum = New System.Drawing.Point(-8, 112)
        Me.UcMiniHeader1.LocationCertNumLbl = New System.Drawing.Point(152, 112)
        Me.UcMiniHeader1.LocationIssueDate = New System.Drawing.Point(56, 136)
        Me.UcMiniHeader1.LocationIssueDateLbl = New System.Drawing.Point(152, 136)
        Me.UcMiniHeader1.LocationJobRef = New System.Drawing.Point(56, 88)
        Me.UcMiniHeader1.LocationJobRefLbl = New System.Drawing.Point(152, 88)
        Me.UcMiniHeader1.MainPanel = New System.Drawing.Size(320, 256)
        Me.UcMiniHeader1.Name = "UcMiniHeader1"
        Me.UcMiniHeader1.Size = New System.Drawing.Size(542, 176)
        Me.UcMiniHeader1.TabIndex = 0
        Me.UcMiniHeader1.TabStop = False
        '
        'pnlMiddle
        '
        Me.pnlMiddle.AutoScroll = True
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.pnlMiddleTop)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 176)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(542, 424)
        Me.pnlMiddle.TabIndex = 1
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.Controls.Add(Me.pnlRecord)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMiddleTop.Size = New System.Drawing.Size(542, 56)
        Me.pnlMiddleTop.TabIndex = 1
        '
        'pnlRecord
        '
        Me.pnlRecord.BackColor = System.Drawing.Color.White
        Me.pnlRecord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRecord.Controls.Add(Me.pnlDivider3)
        Me.pnlRecord.Controls.Add(Me.pnlCertificateNum)
        Me.pnlRecord.Controls.Add(Me.pnlCertificateDate)
        Me.pnlRecord.Controls.Add(Me.pnlDivider1)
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
        Me.pnlRecord.Location = New System.Drawing.Point(1, 1)
        Me.pnlRecord.Name = "pnlRecord"
        Me.pnlRecord.Size = New System.Drawing.Size(540, 54)
        Me.pnlRecord.TabIndex = 10
        '
        'pnlDivider3
        '
        Me.pnlDivider3.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider3.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider3.Location = New System.Drawing.Point(82, 0)
        Me.pnlDivider3.Name = "pnlDivider3"
        Me.pnlDivider3.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider3.TabIndex = 33
        '
        'pnlCertificateNum
        '
        Me.pnlCertificateNum.BackColor = System.Drawing.Color.Transparent
        Me.pnlCertificateNum.Controls.Add(Me.pnlInnerCertificateNum)
        Me.pnlCertificateNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCertificateNum.Location = New System.Drawing.Point(0, 0)
        Me.pnlCertificateNum.Name = "pnlCertificateNum"
        Me.pnlCertificateNum.Size = New System.Drawing.Size(83, 52)
        Me.pnlCertificateNum.TabIndex = 32
        '
        'pnlInnerCertificateNum
        '
        Me.pnlInnerCertificateNum.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerCertificateNum.Controls.Add(Me.lblCertificateNumber)
        Me.pnlInnerCertificateNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerCertificateNum.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerCertificateNum.Name = "pnlInnerCertificateNum"
        Me.pnlInnerCertificateNum.Padding = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.pnlInnerCertificateNum.Size = New System.Drawing.Size(83, 52)
        Me.pnlInnerCertificateNum.TabIndex = 9
        '
        'lblCertificateNumber
        '
        Me.lblCertificateNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblCertificateNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCertificateNumber.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.lblCertificateNumber.ForeColor = System.Drawing.Color.Black
        Me.lblCertificateNumber.Location = New System.Drawing.Point(2, 5)
        Me.lblCertificateNumber.Name = "lblCertificateNumber"
        Me.lblCertificateNumber.Size = New System.Drawing.Size(79, 42)
        Me.lblCertificateNumber.TabIndex = 28
        Me.lblCertificateNumber.Text = "Certificate number"
        Me.lblCertificateNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlCertificateDate
        '
        Me.pnlCertificateDate.BackColor = System.Drawing.Color.Transparent
        Me.pnlCertificateDate.Controls.Add(Me.pnlInnerCertificateDate)
        Me.pnlCertificateDate.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCertificateDate.Location = New System.Drawing.Point(83, 0)
        Me.pnlCertificateDate.Name = "pnlCertificateDate"
        Me.pnlCertificateDate.Size = New System.Drawing.Size(75, 52)
        Me.pnlCertificateDate.TabIndex = 31
        '
        'pnlInnerCertificateDate
        '
        Me.pnlInnerCertificateDate.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerCertificateDate.Controls.Add(Me.lblCertifiateDate)
        Me.pnlInnerCertificateDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerCertificateDate.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerCertificateDate.Name = "pnlInnerCertificateDate"
        Me.pnlInnerCertificateDate.Padding = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.pnlInnerCertificateDate.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerCertificateDate.TabIndex = 8
        '
        'lblCertifiateDate
        '
        Me.lblCertifiateDate.BackColor = System.Drawing.Color.Transparent
        Me.lblCertifiateDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCertifiateDate.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.lblCertifiateDate.ForeColor = System.Drawing.Color.Black
        Me.lblCertifiateDate.Location = New System.Drawing.Point(2, 5)
        Me.lblCertifiateDate.Name = "lblCertifiateDate"
        Me.lblCertifiateDate.Size = New System.Drawing.Size(71, 42)
        Me.lblCertifiateDate.TabIndex = 22
        Me.lblCertifiateDate.Text = "Certificate date"
        Me.lblCertifiateDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDivider1
        '
        Me.pnlDivider1.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider1.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider1.Location = New System.Drawing.Point(158, 0)
        Me.pnlDivider1.Name = "pnlDivider1"
        Me.pnlDivider1.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider1.TabIndex = 29
        '
        'pnlAdvancePayment
        '
        Me.pnlAdvancePayment.BackColor = System.Drawing.Color.Transparent
        Me.pnlAdvancePayment.Controls.Add(Me.pnlInnerAdvancePayment)
        Me.pnlAdvancePayment.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAdvancePayment.Location = New System.Drawing.Point(159, 0)
        Me.pnlAdvancePayment.Name = "pnlAdvancePayment"
        Me.pnlAdvancePayment.Size = New System.Drawing.Size(75, 52)
        Me.pnlAdvancePayment.TabIndex = 16
        '
        'pnlInnerAdvancePayment
        '
        Me.pnlInnerAdvancePayment.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerAdvancePayment.Controls.Add(Me.Label1)
        Me.pnlInnerAdvancePayment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerAdvancePayment.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerAdvancePayment.Name = "pnlInnerAdvancePayment"
        Me.pnlInnerAdvancePayment.Padding = New System.Windows.Forms.Padding(2, 4, 2, 5)
        Me.pnlInnerAdvancePayment.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerAdvancePayment.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 43)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Amount of advance payment"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDivider5
        '
        Me.pnlDivider5.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider5.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider5.Location = New System.Drawing.Point(234, 0)
        Me.pnlDivider5.Name = "pnlDivider5"
        Me.pnlDivider5.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider5.TabIndex = 15
        '
        'pnlTotPreviousReimb
        '
        Me.pnlTotPreviousReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlTotPreviousReimb.Controls.Add(Me.pnlInnerTotPreviousReimb)
        Me.pnlTotPreviousReimb.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTotPreviousReimb.Location = New System.Drawing.Point(235, 0)
        Me.pnlTotPreviousReimb.Name = "pnlTotPreviousReimb"
        Me.pnlTotPreviousReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlTotPreviousReimb.TabIndex = 14
        '
        'pnlInnerTotPreviousReimb
        '
        Me.pnlInnerTotPreviousReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerTotPreviousReimb.Controls.Add(Me.Label2)
        Me.pnlInnerTotPreviousReimb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerTotPreviousReimb.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerTotPreviousReimb.Name = "pnlInnerTotPreviousReimb"
        Me.pnlInnerTotPreviousReimb.Padding = New System.Windows.Forms.Padding(1, 4, 1, 5)
        Me.pnlInnerTotPreviousReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerTotPreviousReimb.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(1, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 43)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Total previous reimbursement"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDivider2
        '
        Me.pnlDivider2.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider2.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider2.Location = New System.Drawing.Point(310, 0)
        Me.pnlDivider2.Name = "pnlDivider2"
        Me.pnlDivider2.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider2.TabIndex = 13
        '
        'pnlAppReimbursement
        '
        Me.pnlAppReimbursement.BackColor = System.Drawing.Color.Transparent
        Me.pnlAppReimbursement.Controls.Add(Me.pnlInnerAppReimbursement)
        Me.pnlAppReimbursement.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAppReimbursement.Location = New System.Drawing.Point(311, 0)
        Me.pnlAppReimbursement.Name = "pnlAppReimbursement"
        Me.pnlAppReimbursement.Size = New System.Drawing.Size(75, 52)
        Me.pnlAppReimbursement.TabIndex = 12
        '
        'pnlInnerAppReimbursement
        '
        Me.pnlInnerAppReimbursement.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerAppReimbursement.Controls.Add(Me.Label3)
        Me.pnlInnerAppReimbursement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerAppReimbursement.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerAppReimbursement.Name = "pnlInnerAppReimbursement"
        Me.pnlInnerAppReimbursement.Padding = New System.Windows.Forms.Padding(2, 4, 2, 5)
        Me.pnlInnerAppReimbursement.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerAppReimbursement.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(2, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 43)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Reimbursement on this Application"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDivider4
        '
        Me.pnlDivider4.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider4.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider4.Location = New System.Drawing.Point(386, 0)
        Me.pnlDivider4.Name = "pnlDivider4"
        Me.pnlDivider4.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider4.TabIndex = 11
        '
        'pnlCumulativeReimb
        '
        Me.pnlCumulativeReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlCumulativeReimb.Controls.Add(Me.pnlInnerCumulativeReimb)
        Me.pnlCumulativeReimb.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCumulativeReimb.Location = New System.Drawing.Point(387, 0)
        Me.pnlCumulativeReimb.Name = "pnlCumulativeReimb"
        Me.pnlCumulativeReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlCumulativeReimb.TabIndex = 10
        '
        'pnlInnerCumulativeReimb
        '
        Me.pnlInnerCumulativeReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerCumulativeReimb.Controls.Add(Me.Label4)
        Me.pnlInnerCumulativeReimb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerCumulativeReimb.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerCumulativeReimb.Name = "pnlInnerCumulativeReimb"
        Me.pnlInnerCumulativeReimb.Padding = New System.Windows.Forms.Padding(2, 4, 2, 5)
        Me.pnlInnerCumulativeReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerCumulativeReimb.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(2, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 43)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Cumulative reimbursement"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDivider0
        '
        Me.pnlDivider0.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider0.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider0.Location = New System.Drawing.Point(462, 0)
        Me.pnlDivider0.Name = "pnlDivider0"
        Me.pnlDivider0.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider0.TabIndex = 7
        '
        'pnlOutstanding
        '
        Me.pnlOutstanding.BackColor = System.Drawing.Color.Transparent
        Me.pnlOutstanding.Controls.Add(Me.pnlInnerOutstanding)
        Me.pnlOutstanding.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlOutstanding.Location = New System.Drawing.Point(463, 0)
        Me.pnlOutstanding.Name = "pnlOutstanding"
        Me.pnlOutstanding.Size = New System.Drawing.Size(75, 52)
        Me.pnlOutstanding.TabIndex = 4
        '
        'pnlInnerOutstanding
        '
        Me.pnlInnerOutstanding.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerOutstanding.Controls.Add(Me.Label5)
        Me.pnlInnerOutstanding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerOutstanding.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerOutstanding.Name = "pnlInnerOutstanding"
        Me.pnlInnerOutstanding.Padding = New System.Windows.Forms.Padding(2, 4, 2, 5)
        Me.pnlInnerOutstanding.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerOutstanding.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(2, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 43)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Amount outstanding"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(542, 600)
        Me.pnlMain.TabIndex = 83
        '
        'frmEditorReimburseIFC
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(552, 664)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorReimburseIFC"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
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
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
