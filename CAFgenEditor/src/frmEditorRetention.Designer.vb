<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorRetention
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
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents pnlOmitAdd As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlAmount As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlAmountTop As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDividerNetValuation As System.Windows.Forms.Label
    Friend WithEvents lblNetValuation As System.Windows.Forms.Label
    Friend WithEvents lblDivider1 As System.Windows.Forms.Label
    Friend WithEvents lblPrevious As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents txtFullRetention As System.Windows.Forms.Label
    Friend WithEvents txtHalfRetention As System.Windows.Forms.Label
    Friend WithEvents ucRetentionMain As SynoNia.RetentionItem
    Friend WithEvents lblSub As System.Windows.Forms.Label
    Friend WithEvents UcMiniHeader1 As ucMiniHeader
    Friend WithEvents lblItemDescription As System.Windows.Forms.Label
    Friend WithEvents ucRetentionTotal As SynoNia.RetentionItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtOtherDeductionDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherDeductionsAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents pnlOtherDeductions As System.Windows.Forms.Panel
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorRetention))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.pnlOtherDeductions = New System.Windows.Forms.Panel
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtOtherDeductionsAmount = New System.Windows.Forms.TextBox
        Me.txtOtherDeductionDescription = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ucRetentionTotal = New SynoNia.RetentionItem
        Me.pnlMiddle = New System.Windows.Forms.Panel
        Me.lblSub = New System.Windows.Forms.Label
        Me.ucRetentionMain = New SynoNia.RetentionItem
        Me.pnlMiddleTop = New System.Windows.Forms.Panel
        Me.pnlOmitAdd = New System.Windows.Forms.Panel
        Me.lblItemDescription = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlAmount = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtFullRetention = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtHalfRetention = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlAmountTop = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDividerNetValuation = New System.Windows.Forms.Label
        Me.lblNetValuation = New System.Windows.Forms.Label
        Me.lblDivider1 = New System.Windows.Forms.Label
        Me.lblPrevious = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.UcMiniHeader1 = New ucMiniHeader
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlOtherDeductions.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlMiddleTop.SuspendLayout()
        Me.pnlOmitAdd.SuspendLayout()
        Me.pnlAmount.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlAmountTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.UcMiniHeader1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlTop.Size = New System.Drawing.Size(798, 176)
        Me.pnlTop.TabIndex = 72
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.pnlOtherDeductions)
        Me.pnlBottom.Controls.Add(Me.ucRetentionTotal)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 510)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(798, 138)
        Me.pnlBottom.TabIndex = 80
        '
        'pnlOtherDeductions
        '
        Me.pnlOtherDeductions.BackColor = System.Drawing.Color.White
        Me.pnlOtherDeductions.Controls.Add(Me.lblTotal)
        Me.pnlOtherDeductions.Controls.Add(Me.Label8)
        Me.pnlOtherDeductions.Controls.Add(Me.txtOtherDeductionsAmount)
        Me.pnlOtherDeductions.Controls.Add(Me.txtOtherDeductionDescription)
        Me.pnlOtherDeductions.Controls.Add(Me.Label6)
        Me.pnlOtherDeductions.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOtherDeductions.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlOtherDeductions.Location = New System.Drawing.Point(0, 54)
        Me.pnlOtherDeductions.Name = "pnlOtherDeductions"
        Me.pnlOtherDeductions.Size = New System.Drawing.Size(798, 84)
        Me.pnlOtherDeductions.TabIndex = 86
        Me.pnlOtherDeductions.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(284, 47)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(87, 16)
        Me.lblTotal.TabIndex = 4
        Me.lblTotal.Text = "56.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(242, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Total"
        '
        'txtOtherDeductionsAmount
        '
        Me.txtOtherDeductionsAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherDeductionsAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherDeductionsAmount.Location = New System.Drawing.Point(284, 22)
        Me.txtOtherDeductionsAmount.MaxLength = 30
        Me.txtOtherDeductionsAmount.Name = "txtOtherDeductionsAmount"
        Me.txtOtherDeductionsAmount.Size = New System.Drawing.Size(87, 21)
        Me.txtOtherDeductionsAmount.TabIndex = 2
        Me.txtOtherDeductionsAmount.Text = "0.00"
        Me.txtOtherDeductionsAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherDeductionDescription
        '
        Me.txtOtherDeductionDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherDeductionDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherDeductionDescription.Location = New System.Drawing.Point(6, 22)
        Me.txtOtherDeductionDescription.MaxLength = 30000
        Me.txtOtherDeductionDescription.Name = "txtOtherDeductionDescription"
        Me.txtOtherDeductionDescription.Size = New System.Drawing.Size(272, 21)
        Me.txtOtherDeductionDescription.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Other deductions"
        '
        'ucRetentionTotal
        '
        Me.ucRetentionTotal.BackColor = System.Drawing.Color.White
        Me.ucRetentionTotal.BalanceDue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionTotal.ContractorId = "NSCxx"
        Me.ucRetentionTotal.ContractorName = "<contractor name>"
        Me.ucRetentionTotal.ContractorWorks = ""
        Me.ucRetentionTotal.DescriptionBold = False
        Me.ucRetentionTotal.Dock = System.Windows.Forms.DockStyle.Top
        Me.ucRetentionTotal.FullRetention = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionTotal.GrossValuation = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionTotal.HalfRetention = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionTotal.IsInPreviousStatement = False
        Me.ucRetentionTotal.IsReallyIssued = True
        Me.ucRetentionTotal.IsRetentionManual = False
        Me.ucRetentionTotal.Location = New System.Drawing.Point(0, 0)
        Me.ucRetentionTotal.Name = "ucRetentionTotal"
        Me.ucRetentionTotal.NetValuation = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionTotal.NilRetention = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionTotal.PreviousCertified = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionTotal.Size = New System.Drawing.Size(798, 56)
        Me.ucRetentionTotal.TabIndex = 0
        Me.ucRetentionTotal.TabStop = False
        Me.ucRetentionTotal.TotalRetention = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.lblSub)
        Me.pnlMiddle.Controls.Add(Me.ucRetentionMain)
        Me.pnlMiddle.Controls.Add(Me.pnlMiddleTop)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 176)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(798, 334)
        Me.pnlMiddle.TabIndex = 82
        '
        'lblSub
        '
        Me.lblSub.BackColor = System.Drawing.Color.White
        Me.lblSub.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSub.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSub.ForeColor = System.Drawing.Color.Black
        Me.lblSub.Location = New System.Drawing.Point(0, 120)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Size = New System.Drawing.Size(798, 23)
        Me.lblSub.TabIndex = 12
        Me.lblSub.Text = "  Nominated Sub-Contrators:"
        Me.lblSub.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSub.Visible = False
        '
        'ucRetentionMain
        '
        Me.ucRetentionMain.BalanceDue = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.ucRetentionMain.ContractorId = "NSCxx"
        Me.ucRetentionMain.ContractorName = "Main Contractor"
        Me.ucRetentionMain.ContractorWorks = ""
        Me.ucRetentionMain.DescriptionBold = True
        Me.ucRetentionMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.ucRetentionMain.FullRetention = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionMain.GrossValuation = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionMain.HalfRetention = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionMain.IsInPreviousStatement = False
        Me.ucRetentionMain.IsReallyIssued = False
        Me.ucRetentionMain.IsRetentionManual = False
        Me.ucRetentionMain.Location = New System.Drawing.Point(0, 48)
        Me.ucRetentionMain.Name = "ucRetentionMain"
        Me.ucRetentionMain.NetValuation = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionMain.NilRetention = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionMain.PreviousCertified = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucRetentionMain.Size = New System.Drawing.Size(798, 72)
        Me.ucRetentionMain.TabIndex = 0
        Me.ucRetentionMain.TotalRetention = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.Controls.Add(Me.pnlOmitAdd)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Size = New System.Drawing.Size(798, 48)
        Me.pnlMiddleTop.TabIndex = 1
        '
        'pnlOmitAdd
        '
        Me.pnlOmitAdd.BackColor = System.Drawing.Color.White
        Me.pnlOmitAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOmitAdd.Controls.Add(Me.lblItemDescription)
        Me.pnlOmitAdd.Controls.Add(Me.Label12)
        Me.pnlOmitAdd.Controls.Add(Me.Label11)
        Me.pnlOmitAdd.Controls.Add(Me.Label3)
        Me.pnlOmitAdd.Controls.Add(Me.pnlAmount)
        Me.pnlOmitAdd.Controls.Add(Me.Label2)
        Me.pnlOmitAdd.Controls.Add(Me.Label1)
        Me.pnlOmitAdd.Controls.Add(Me.lblDividerNetValuation)
        Me.pnlOmitAdd.Controls.Add(Me.lblNetValuation)
        Me.pnlOmitAdd.Controls.Add(Me.lblDivider1)
        Me.pnlOmitAdd.Controls.Add(Me.lblPrevious)
        Me.pnlOmitAdd.Controls.Add(Me.Label18)
        Me.pnlOmitAdd.Controls.Add(Me.lblBalance)
        Me.pnlOmitAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOmitAdd.Location = New System.Drawing.Point(0, 0)
        Me.pnlOmitAdd.Name = "pnlOmitAdd"
        Me.pnlOmitAdd.Size = New System.Drawing.Size(798, 48)
        Me.pnlOmitAdd.TabIndex = 1
        '
        'lblItemDescription
        '
        Me.lblItemDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblItemDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDescription.ForeColor = System.Drawing.Color.Black
        Me.lblItemDescription.Location = New System.Drawing.Point(0, 0)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(188, 46)
        Me.lblItemDescription.TabIndex = 26
        Me.lblItemDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.DimGray
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label12.Location = New System.Drawing.Point(188, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1, 46)
        Me.Label12.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(189, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 46)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Gross valuation"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label3.Location = New System.Drawing.Point(264, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1, 46)
        Me.Label3.TabIndex = 23
        '
        'pnlAmount
        '
        Me.pnlAmount.Controls.Add(Me.Label10)
        Me.pnlAmount.Controls.Add(Me.Panel2)
        Me.pnlAmount.Controls.Add(Me.pnlAmountTop)
        Me.pnlAmount.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAmount.Location = New System.Drawing.Point(265, 0)
        Me.pnlAmount.Name = "pnlAmount"
        Me.pnlAmount.Size = New System.Drawing.Size(227, 46)
        Me.pnlAmount.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.DimGray
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Location = New System.Drawing.Point(0, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(227, 1)
        Me.Label10.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtFullRetention)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtHalfRetention)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(227, 26)
        Me.Panel2.TabIndex = 1
        '
        'txtFullRetention
        '
        Me.txtFullRetention.BackColor = System.Drawing.Color.Transparent
        Me.txtFullRetention.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtFullRetention.Font = New System.Drawing.Font("Arial", 7.5!)
        Me.txtFullRetention.ForeColor = System.Drawing.Color.Black
        Me.txtFullRetention.Location = New System.Drawing.Point(0, 0)
        Me.txtFullRetention.Name = "txtFullRetention"
        Me.txtFullRetention.Size = New System.Drawing.Size(75, 26)
        Me.txtFullRetention.TabIndex = 14
        Me.txtFullRetention.Text = "Full retention of    5.5 %"
        Me.txtFullRetention.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DimGray
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Location = New System.Drawing.Point(75, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1, 26)
        Me.Label7.TabIndex = 13
        '
        'txtHalfRetention
        '
        Me.txtHalfRetention.BackColor = System.Drawing.Color.Transparent
        Me.txtHalfRetention.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtHalfRetention.Font = New System.Drawing.Font("Arial", 7.5!)
        Me.txtHalfRetention.ForeColor = System.Drawing.Color.Black
        Me.txtHalfRetention.Location = New System.Drawing.Point(76, 0)
        Me.txtHalfRetention.Name = "txtHalfRetention"
        Me.txtHalfRetention.Size = New System.Drawing.Size(75, 26)
        Me.txtHalfRetention.TabIndex = 12
        Me.txtHalfRetention.Text = "Half retention of    2.5 %"
        Me.txtHalfRetention.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DimGray
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Location = New System.Drawing.Point(151, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1, 26)
        Me.Label5.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Font = New System.Drawing.Font("Arial", 7.5!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(152, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 26)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Nil retention"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAmountTop
        '
        Me.pnlAmountTop.Controls.Add(Me.Label9)
        Me.pnlAmountTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAmountTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlAmountTop.Name = "pnlAmountTop"
        Me.pnlAmountTop.Size = New System.Drawing.Size(227, 20)
        Me.pnlAmountTop.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(227, 20)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Amount subject to:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(492, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1, 46)
        Me.Label2.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(493, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 46)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Amount of retention"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDividerNetValuation
        '
        Me.lblDividerNetValuation.BackColor = System.Drawing.Color.DimGray
        Me.lblDividerNetValuation.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblDividerNetValuation.Location = New System.Drawing.Point(568, 0)
        Me.lblDividerNetValuation.Name = "lblDividerNetValuation"
        Me.lblDividerNetValuation.Size = New System.Drawing.Size(1, 46)
        Me.lblDividerNetValuation.TabIndex = 19
        '
        'lblNetValuation
        '
        Me.lblNetValuation.BackColor = System.Drawing.Color.Transparent
        Me.lblNetValuation.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblNetValuation.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblNetValuation.ForeColor = System.Drawing.Color.Black
        Me.lblNetValuation.Location = New System.Drawing.Point(569, 0)
        Me.lblNetValuation.Name = "lblNetValuation"
        Me.lblNetValuation.Size = New System.Drawing.Size(75, 46)
        Me.lblNetValuation.TabIndex = 18
        Me.lblNetValuation.Text = "Net valuation"
        Me.lblNetValuation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDivider1
        '
        Me.lblDivider1.BackColor = System.Drawing.Color.DimGray
        Me.lblDivider1.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblDivider1.Location = New System.Drawing.Point(644, 0)
        Me.lblDivider1.Name = "lblDivider1"
        Me.lblDivider1.Size = New System.Drawing.Size(1, 46)
        Me.lblDivider1.TabIndex = 8
        '
        'lblPrevious
        '
        Me.lblPrevious.BackColor = System.Drawing.Color.Transparent
        Me.lblPrevious.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblPrevious.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblPrevious.ForeColor = System.Drawing.Color.Black
        Me.lblPrevious.Location = New System.Drawing.Point(645, 0)
        Me.lblPrevious.Name = "lblPrevious"
        Me.lblPrevious.Size = New System.Drawing.Size(75, 46)
        Me.lblPrevious.TabIndex = 7
        Me.lblPrevious.Text = "Previously certified"
        Me.lblPrevious.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.DimGray
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label18.Location = New System.Drawing.Point(720, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(1, 46)
        Me.Label18.TabIndex = 5
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.Transparent
        Me.lblBalance.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblBalance.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblBalance.ForeColor = System.Drawing.Color.Black
        Me.lblBalance.Location = New System.Drawing.Point(721, 0)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(75, 46)
        Me.lblBalance.TabIndex = 0
        Me.lblBalance.Text = "Balance due"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(798, 648)
        Me.pnlMain.TabIndex = 85
        '
        'UcMiniHeader1
        '
        Me.UcMiniHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.UcMiniHeader1.CertificateText = ""
        Me.UcMiniHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcMiniHeader1.DraftPosition = New System.Drawing.Point(152, 152)
        Me.UcMiniHeader1.Heading = "Statement of Retention"
        Me.UcMiniHeader1.HeadingBottom = "and of Nominated Sub-Contrators' Values"
        Me.UcMiniHeader1.HeadingBottomLocation = New System.Drawing.Point(152, 50)
        Me.UcMiniHeader1.HeadingBottomSize = New System.Drawing.Size(260, 16)
        Me.UcMiniHeader1.HeadingBottomVisible = True
        Me.UcMiniHeader1.HeadingTop = ""
        Me.UcMiniHeader1.HeadingTopSize = New System.Drawing.Size(104, 16)
        Me.UcMiniHeader1.HeadingTopVisible = True
        Me.UcMiniHeader1.HeadingVisible = True
        Me.UcMiniHeader1.Location = New System.Drawing.Point(1, 1)
        Me.UcMiniHeader1.LocationCertNum = New System.Drawing.Point(-8, 112)
        Me.UcMiniHeader1.LocationCertNumLbl = New System.Drawing.Point(152, 112)
        Me.UcMiniHeader1.LocationIssueDate = New System.Drawing.Point(56, 136)
        Me.UcMiniHeader1.LocationIssueDateLbl = New System.Drawing.Point(152, 136)
        Me.UcMiniHeader1.LocationJobRef = New System.Drawing.Point(56, 88)
        Me.UcMiniHeader1.LocationJobRefLbl = New System.Drawing.Point(152, 88)
        Me.UcMiniHeader1.MainPanel = New System.Drawing.Size(400, 256)
        Me.UcMiniHeader1.Name = "UcMiniHeader1"
        Me.UcMiniHeader1.Size = New System.Drawing.Size(796, 176)
        Me.UcMiniHeader1.TabIndex = 0
        Me.UcMiniHeader1.TabStop = False
        '
        'frmEditorRetention
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(808, 692)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorRetention"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlOtherDeductions.ResumeLayout(False)
        Me.pnlOtherDeductions.PerformLayout()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.pnlOmitAdd.ResumeLayout(False)
        Me.pnlAmount.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlAmountTop.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
