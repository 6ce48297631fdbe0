<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetentionItem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlItem As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlBalanceDue As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerBalance As System.Windows.Forms.Panel
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents pnlDividerPrevious As System.Windows.Forms.Panel
    Friend WithEvents pnlPrevious As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerPrevious As System.Windows.Forms.Panel
    Friend WithEvents txtPrevious As System.Windows.Forms.TextBox
    Friend WithEvents pnlDividerNetValue As System.Windows.Forms.Panel
    Friend WithEvents pnlNetValue As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerNet As System.Windows.Forms.Panel
    Friend WithEvents txtNetValuation As System.Windows.Forms.TextBox
    Friend WithEvents pnlDividerTotalRetention As System.Windows.Forms.Panel
    Friend WithEvents pnlTotalRetention As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerTotalRetention As System.Windows.Forms.Panel
    Friend WithEvents txtPreviousTotal As System.Windows.Forms.TextBox
    Friend WithEvents pnlAmountSubjectTo As System.Windows.Forms.Panel
    Friend WithEvents pnlNilRetention As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerNilRetention As System.Windows.Forms.Panel
    Friend WithEvents txtPreviousNil As System.Windows.Forms.TextBox
    Friend WithEvents txtNilRetention As System.Windows.Forms.TextBox
    Friend WithEvents pnlDividerHalfRetention As System.Windows.Forms.Panel
    Friend WithEvents pnlHalfRetention As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerHalfRetention As System.Windows.Forms.Panel
    Friend WithEvents txtPreviousHalf As System.Windows.Forms.TextBox
    Friend WithEvents txtHalfRetention As System.Windows.Forms.TextBox
    Friend WithEvents pnlDividerFullRetention As System.Windows.Forms.Panel
    Friend WithEvents pnlFullRetention As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerFullRetention As System.Windows.Forms.Panel
    Friend WithEvents txtPreviousFull As System.Windows.Forms.TextBox
    Friend WithEvents txtFullRetention As System.Windows.Forms.TextBox
    Friend WithEvents pnlDividerGrossValuation As System.Windows.Forms.Panel
    Friend WithEvents pnlGrossValuation As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerGrossValuation As System.Windows.Forms.Panel
    Friend WithEvents txtPreviousGross As System.Windows.Forms.TextBox
    Friend WithEvents txtGrossValuation As System.Windows.Forms.TextBox
    Friend WithEvents pnlDividerContractor As System.Windows.Forms.Panel
    Friend WithEvents pnlContractor As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerContractor As System.Windows.Forms.Panel
    Friend WithEvents pnlDropDown As System.Windows.Forms.Panel
    Friend WithEvents pnlContractorDetails As System.Windows.Forms.Panel
    Friend WithEvents lblNSCworks As System.Windows.Forms.Label
    Friend WithEvents lblNSCname As SynoNia.CAFgen_Button
    Friend WithEvents lblPrevious As System.Windows.Forms.Label
    Friend WithEvents lblNSCid As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents txtTotalRetention As SynoNia.CAFgen_Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RetentionItem))
        Me.pnlItem = New System.Windows.Forms.Panel()
        Me.pnlContractor = New System.Windows.Forms.Panel()
        Me.pnlInnerContractor = New System.Windows.Forms.Panel()
        Me.pnlDropDown = New System.Windows.Forms.Panel()
        Me.pnlContractorDetails = New System.Windows.Forms.Panel()
        Me.lblNSCworks = New System.Windows.Forms.Label()
        Me.lblPrevious = New System.Windows.Forms.Label()
        Me.lblNSCid = New System.Windows.Forms.Label()
        Me.pnlDividerContractor = New System.Windows.Forms.Panel()
        Me.pnlGrossValuation = New System.Windows.Forms.Panel()
        Me.pnlInnerGrossValuation = New System.Windows.Forms.Panel()
        Me.txtPreviousGross = New System.Windows.Forms.TextBox()
        Me.txtGrossValuation = New System.Windows.Forms.TextBox()
        Me.pnlDividerGrossValuation = New System.Windows.Forms.Panel()
        Me.pnlAmountSubjectTo = New System.Windows.Forms.Panel()
        Me.pnlDividerNilRetention = New System.Windows.Forms.Panel()
        Me.pnlNilRetention = New System.Windows.Forms.Panel()
        Me.pnlInnerNilRetention = New System.Windows.Forms.Panel()
        Me.txtPreviousNil = New System.Windows.Forms.TextBox()
        Me.txtNilRetention = New System.Windows.Forms.TextBox()
        Me.pnlDividerHalfRetention = New System.Windows.Forms.Panel()
        Me.pnlHalfRetention = New System.Windows.Forms.Panel()
        Me.pnlInnerHalfRetention = New System.Windows.Forms.Panel()
        Me.txtPreviousHalf = New System.Windows.Forms.TextBox()
        Me.txtHalfRetention = New System.Windows.Forms.TextBox()
        Me.pnlDividerFullRetention = New System.Windows.Forms.Panel()
        Me.pnlFullRetention = New System.Windows.Forms.Panel()
        Me.pnlInnerFullRetention = New System.Windows.Forms.Panel()
        Me.txtPreviousFull = New System.Windows.Forms.TextBox()
        Me.txtFullRetention = New System.Windows.Forms.TextBox()
        Me.pnlTotalRetention = New System.Windows.Forms.Panel()
        Me.pnlInnerTotalRetention = New System.Windows.Forms.Panel()
        Me.txtPreviousTotal = New System.Windows.Forms.TextBox()
        Me.pnlDividerTotalRetention = New System.Windows.Forms.Panel()
        Me.pnlNetValue = New System.Windows.Forms.Panel()
        Me.pnlInnerNet = New System.Windows.Forms.Panel()
        Me.txtNetValuation = New System.Windows.Forms.TextBox()
        Me.pnlDividerNetValue = New System.Windows.Forms.Panel()
        Me.pnlPrevious = New System.Windows.Forms.Panel()
        Me.pnlInnerPrevious = New System.Windows.Forms.Panel()
        Me.txtPrevious = New System.Windows.Forms.TextBox()
        Me.pnlDividerPrevious = New System.Windows.Forms.Panel()
        Me.pnlBalanceDue = New System.Windows.Forms.Panel()
        Me.pnlInnerBalance = New System.Windows.Forms.Panel()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblNSCname = New SynoNia.CAFgen_Button()
        Me.txtTotalRetention = New SynoNia.CAFgen_Button()
        Me.pnlItem.SuspendLayout()
        Me.pnlContractor.SuspendLayout()
        Me.pnlInnerContractor.SuspendLayout()
        Me.pnlDropDown.SuspendLayout()
        Me.pnlContractorDetails.SuspendLayout()
        Me.pnlGrossValuation.SuspendLayout()
        Me.pnlInnerGrossValuation.SuspendLayout()
        Me.pnlAmountSubjectTo.SuspendLayout()
        Me.pnlNilRetention.SuspendLayout()
        Me.pnlInnerNilRetention.SuspendLayout()
        Me.pnlHalfRetention.SuspendLayout()
        Me.pnlInnerHalfRetention.SuspendLayout()
        Me.pnlFullRetention.SuspendLayout()
        Me.pnlInnerFullRetention.SuspendLayout()
        Me.pnlTotalRetention.SuspendLayout()
        Me.pnlInnerTotalRetention.SuspendLayout()
        Me.pnlNetValue.SuspendLayout()
        Me.pnlInnerNet.SuspendLayout()
        Me.pnlPrevious.SuspendLayout()
        Me.pnlInnerPrevious.SuspendLayout()
        Me.pnlBalanceDue.SuspendLayout()
        Me.pnlInnerBalance.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlItem
        '
        Me.pnlItem.BackColor = System.Drawing.Color.DimGray
        Me.pnlItem.Controls.Add(Me.pnlContractor)
        Me.pnlItem.Controls.Add(Me.pnlDividerContractor)
        Me.pnlItem.Controls.Add(Me.pnlGrossValuation)
        Me.pnlItem.Controls.Add(Me.pnlDividerGrossValuation)
        Me.pnlItem.Controls.Add(Me.pnlAmountSubjectTo)
        Me.pnlItem.Controls.Add(Me.pnlTotalRetention)
        Me.pnlItem.Controls.Add(Me.pnlDividerTotalRetention)
        Me.pnlItem.Controls.Add(Me.pnlNetValue)
        Me.pnlItem.Controls.Add(Me.pnlDividerNetValue)
        Me.pnlItem.Controls.Add(Me.pnlPrevious)
        Me.pnlItem.Controls.Add(Me.pnlDividerPrevious)
        Me.pnlItem.Controls.Add(Me.pnlBalanceDue)
        Me.pnlItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItem.Location = New System.Drawing.Point(0, 0)
        Me.pnlItem.Name = "pnlItem"
        Me.pnlItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlItem.Size = New System.Drawing.Size(808, 64)
        Me.pnlItem.TabIndex = 9
        '
        'pnlContractor
        '
        Me.pnlContractor.BackColor = System.Drawing.SystemColors.Control
        Me.pnlContractor.Controls.Add(Me.pnlInnerContractor)
        Me.pnlContractor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContractor.Location = New System.Drawing.Point(1, 1)
        Me.pnlContractor.Name = "pnlContractor"
        Me.pnlContractor.Size = New System.Drawing.Size(198, 62)
        Me.pnlContractor.TabIndex = 0
        '
        'pnlInnerContractor
        '
        Me.pnlInnerContractor.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerContractor.Controls.Add(Me.pnlDropDown)
        Me.pnlInnerContractor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerContractor.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerContractor.Name = "pnlInnerContractor"
        Me.pnlInnerContractor.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlInnerContractor.Size = New System.Drawing.Size(198, 62)
        Me.pnlInnerContractor.TabIndex = 8
        '
        'pnlDropDown
        '
        Me.pnlDropDown.BackColor = System.Drawing.Color.Transparent
        Me.pnlDropDown.Controls.Add(Me.pnlContractorDetails)
        Me.pnlDropDown.Controls.Add(Me.lblNSCid)
        Me.pnlDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDropDown.Location = New System.Drawing.Point(1, 1)
        Me.pnlDropDown.Name = "pnlDropDown"
        Me.pnlDropDown.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlDropDown.Size = New System.Drawing.Size(196, 60)
        Me.pnlDropDown.TabIndex = 9
        '
        'pnlContractorDetails
        '
        Me.pnlContractorDetails.Controls.Add(Me.lblNSCworks)
        Me.pnlContractorDetails.Controls.Add(Me.lblNSCname)
        Me.pnlContractorDetails.Controls.Add(Me.lblPrevious)
        Me.pnlContractorDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContractorDetails.Location = New System.Drawing.Point(64, 5)
        Me.pnlContractorDetails.Name = "pnlContractorDetails"
        Me.pnlContractorDetails.Size = New System.Drawing.Size(127, 50)
        Me.pnlContractorDetails.TabIndex = 0
        '
        'lblNSCworks
        '
        Me.lblNSCworks.BackColor = System.Drawing.Color.Transparent
        Me.lblNSCworks.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNSCworks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCworks.ForeColor = System.Drawing.Color.Black
        Me.lblNSCworks.Location = New System.Drawing.Point(0, 32)
        Me.lblNSCworks.Name = "lblNSCworks"
        Me.lblNSCworks.Size = New System.Drawing.Size(127, 16)
        Me.lblNSCworks.TabIndex = 21
        '
        'lblPrevious
        '
        Me.lblPrevious.BackColor = System.Drawing.Color.Transparent
        Me.lblPrevious.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrevious.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrevious.ForeColor = System.Drawing.Color.Black
        Me.lblPrevious.Location = New System.Drawing.Point(0, 0)
        Me.lblPrevious.Name = "lblPrevious"
        Me.lblPrevious.Size = New System.Drawing.Size(127, 16)
        Me.lblPrevious.TabIndex = 19
        Me.lblPrevious.Text = "Last issued:"
        '
        'lblNSCid
        '
        Me.lblNSCid.BackColor = System.Drawing.Color.Transparent
        Me.lblNSCid.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNSCid.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCid.ForeColor = System.Drawing.Color.Black
        Me.lblNSCid.Location = New System.Drawing.Point(5, 5)
        Me.lblNSCid.Name = "lblNSCid"
        Me.lblNSCid.Size = New System.Drawing.Size(59, 50)
        Me.lblNSCid.TabIndex = 5
        Me.lblNSCid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDividerContractor
        '
        Me.pnlDividerContractor.BackColor = System.Drawing.Color.Gray
        Me.pnlDividerContractor.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDividerContractor.Location = New System.Drawing.Point(199, 1)
        Me.pnlDividerContractor.Name = "pnlDividerContractor"
        Me.pnlDividerContractor.Size = New System.Drawing.Size(1, 62)
        Me.pnlDividerContractor.TabIndex = 73
        '
        'pnlGrossValuation
        '
        Me.pnlGrossValuation.BackColor = System.Drawing.SystemColors.Control
        Me.pnlGrossValuation.Controls.Add(Me.pnlInnerGrossValuation)
        Me.pnlGrossValuation.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlGrossValuation.Location = New System.Drawing.Point(200, 1)
        Me.pnlGrossValuation.Name = "pnlGrossValuation"
        Me.pnlGrossValuation.Size = New System.Drawing.Size(75, 62)
        Me.pnlGrossValuation.TabIndex = 1
        '
        'pnlInnerGrossValuation
        '
        Me.pnlInnerGrossValuation.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerGrossValuation.Controls.Add(Me.txtPreviousGross)
        Me.pnlInnerGrossValuation.Controls.Add(Me.txtGrossValuation)
        Me.pnlInnerGrossValuation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerGrossValuation.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerGrossValuation.Name = "pnlInnerGrossValuation"
        Me.pnlInnerGrossValuation.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.pnlInnerGrossValuation.Size = New System.Drawing.Size(75, 62)
        Me.pnlInnerGrossValuation.TabIndex = 1
        '
        'txtPreviousGross
        '
        Me.txtPreviousGross.BackColor = System.Drawing.SystemColors.Control
        Me.txtPreviousGross.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreviousGross.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousGross.ForeColor = System.Drawing.Color.Black
        Me.txtPreviousGross.Location = New System.Drawing.Point(5, 8)
        Me.txtPreviousGross.MaxLength = 10
        Me.txtPreviousGross.Name = "txtPreviousGross"
        Me.txtPreviousGross.ReadOnly = True
        Me.txtPreviousGross.Size = New System.Drawing.Size(65, 14)
        Me.txtPreviousGross.TabIndex = 8
        Me.txtPreviousGross.TabStop = False
        Me.txtPreviousGross.Text = "0.00"
        Me.txtPreviousGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPreviousGross.Visible = False
        '
        'txtGrossValuation
        '
        Me.txtGrossValuation.BackColor = System.Drawing.SystemColors.Control
        Me.txtGrossValuation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrossValuation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrossValuation.ForeColor = System.Drawing.Color.Black
        Me.txtGrossValuation.Location = New System.Drawing.Point(5, 24)
        Me.txtGrossValuation.MaxLength = 13
        Me.txtGrossValuation.Name = "txtGrossValuation"
        Me.txtGrossValuation.Size = New System.Drawing.Size(65, 21)
        Me.txtGrossValuation.TabIndex = 7
        Me.txtGrossValuation.Text = "0.00"
        Me.txtGrossValuation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDividerGrossValuation
        '
        Me.pnlDividerGrossValuation.BackColor = System.Drawing.Color.Gray
        Me.pnlDividerGrossValuation.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDividerGrossValuation.Location = New System.Drawing.Point(275, 1)
        Me.pnlDividerGrossValuation.Name = "pnlDividerGrossValuation"
        Me.pnlDividerGrossValuation.Size = New System.Drawing.Size(1, 62)
        Me.pnlDividerGrossValuation.TabIndex = 71
        '
        'pnlAmountSubjectTo
        '
        Me.pnlAmountSubjectTo.Controls.Add(Me.pnlDividerNilRetention)
        Me.pnlAmountSubjectTo.Controls.Add(Me.pnlNilRetention)
        Me.pnlAmountSubjectTo.Controls.Add(Me.pnlDividerHalfRetention)
        Me.pnlAmountSubjectTo.Controls.Add(Me.pnlHalfRetention)
        Me.pnlAmountSubjectTo.Controls.Add(Me.pnlDividerFullRetention)
        Me.pnlAmountSubjectTo.Controls.Add(Me.pnlFullRetention)
        Me.pnlAmountSubjectTo.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAmountSubjectTo.Location = New System.Drawing.Point(276, 1)
        Me.pnlAmountSubjectTo.Name = "pnlAmountSubjectTo"
        Me.pnlAmountSubjectTo.Size = New System.Drawing.Size(228, 62)
        Me.pnlAmountSubjectTo.TabIndex = 3
        '
        'pnlDividerNilRetention
        '
        Me.pnlDividerNilRetention.BackColor = System.Drawing.Color.Gray
        Me.pnlDividerNilRetention.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDividerNilRetention.Location = New System.Drawing.Point(227, 0)
        Me.pnlDividerNilRetention.Name = "pnlDividerNilRetention"
        Me.pnlDividerNilRetention.Size = New System.Drawing.Size(1, 62)
        Me.pnlDividerNilRetention.TabIndex = 26
        '
        'pnlNilRetention
        '
        Me.pnlNilRetention.BackColor = System.Drawing.SystemColors.Control
        Me.pnlNilRetention.Controls.Add(Me.pnlInnerNilRetention)
        Me.pnlNilRetention.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlNilRetention.Location = New System.Drawing.Point(152, 0)
        Me.pnlNilRetention.Name = "pnlNilRetention"
        Me.pnlNilRetention.Size = New System.Drawing.Size(75, 62)
        Me.pnlNilRetention.TabIndex = 25
        '
        'pnlInnerNilRetention
        '
        Me.pnlInnerNilRetention.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerNilRetention.Controls.Add(Me.txtPreviousNil)
        Me.pnlInnerNilRetention.Controls.Add(Me.txtNilRetention)
        Me.pnlInnerNilRetention.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerNilRetention.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerNilRetention.Name = "pnlInnerNilRetention"
        Me.pnlInnerNilRetention.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.pnlInnerNilRetention.Size = New System.Drawing.Size(75, 62)
        Me.pnlInnerNilRetention.TabIndex = 4
        '
        'txtPreviousNil
        '
        Me.txtPreviousNil.BackColor = System.Drawing.SystemColors.Control
        Me.txtPreviousNil.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreviousNil.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousNil.ForeColor = System.Drawing.Color.Black
        Me.txtPreviousNil.Location = New System.Drawing.Point(5, 8)
        Me.txtPreviousNil.MaxLength = 10
        Me.txtPreviousNil.Name = "txtPreviousNil"
        Me.txtPreviousNil.ReadOnly = True
        Me.txtPreviousNil.Size = New System.Drawing.Size(65, 14)
        Me.txtPreviousNil.TabIndex = 10
        Me.txtPreviousNil.TabStop = False
        Me.txtPreviousNil.Text = "0.00"
        Me.txtPreviousNil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPreviousNil.Visible = False
        '
        'txtNilRetention
        '
        Me.txtNilRetention.BackColor = System.Drawing.SystemColors.Control
        Me.txtNilRetention.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNilRetention.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNilRetention.ForeColor = System.Drawing.Color.Black
        Me.txtNilRetention.Location = New System.Drawing.Point(5, 24)
        Me.txtNilRetention.MaxLength = 10
        Me.txtNilRetention.Name = "txtNilRetention"
        Me.txtNilRetention.ReadOnly = True
        Me.txtNilRetention.Size = New System.Drawing.Size(65, 14)
        Me.txtNilRetention.TabIndex = 7
        Me.txtNilRetention.TabStop = False
        Me.txtNilRetention.Text = "0.00"
        Me.txtNilRetention.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDividerHalfRetention
        '
        Me.pnlDividerHalfRetention.BackColor = System.Drawing.Color.Gray
        Me.pnlDividerHalfRetention.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDividerHalfRetention.Location = New System.Drawing.Point(151, 0)
        Me.pnlDividerHalfRetention.Name = "pnlDividerHalfRetention"
        Me.pnlDividerHalfRetention.Size = New System.Drawing.Size(1, 62)
        Me.pnlDividerHalfRetention.TabIndex = 24
        '
        'pnlHalfRetention
        '
        Me.pnlHalfRetention.BackColor = System.Drawing.SystemColors.Control
        Me.pnlHalfRetention.Controls.Add(Me.pnlInnerHalfRetention)
        Me.pnlHalfRetention.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlHalfRetention.Location = New System.Drawing.Point(76, 0)
        Me.pnlHalfRetention.Name = "pnlHalfRetention"
        Me.pnlHalfRetention.Size = New System.Drawing.Size(75, 62)
        Me.pnlHalfRetention.TabIndex = 23
        '
        'pnlInnerHalfRetention
        '
        Me.pnlInnerHalfRetention.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerHalfRetention.Controls.Add(Me.txtPreviousHalf)
        Me.pnlInnerHalfRetention.Controls.Add(Me.txtHalfRetention)
        Me.pnlInnerHalfRetention.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerHalfRetention.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerHalfRetention.Name = "pnlInnerHalfRetention"
        Me.pnlInnerHalfRetention.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.pnlInnerHalfRetention.Size = New System.Drawing.Size(75, 62)
        Me.pnlInnerHalfRetention.TabIndex = 3
        '
        'txtPreviousHalf
        '
        Me.txtPreviousHalf.BackColor = System.Drawing.SystemColors.Control
        Me.txtPreviousHalf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreviousHalf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousHalf.ForeColor = System.Drawing.Color.Black
        Me.txtPreviousHalf.Location = New System.Drawing.Point(5, 8)
        Me.txtPreviousHalf.MaxLength = 10
        Me.txtPreviousHalf.Name = "txtPreviousHalf"
        Me.txtPreviousHalf.ReadOnly = True
        Me.txtPreviousHalf.Size = New System.Drawing.Size(65, 14)
        Me.txtPreviousHalf.TabIndex = 10
        Me.txtPreviousHalf.TabStop = False
        Me.txtPreviousHalf.Text = "0.00"
        Me.txtPreviousHalf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPreviousHalf.Visible = False
        '
        'txtHalfRetention
        '
        Me.txtHalfRetention.BackColor = System.Drawing.SystemColors.Control
        Me.txtHalfRetention.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHalfRetention.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHalfRetention.ForeColor = System.Drawing.Color.Black
        Me.txtHalfRetention.Location = New System.Drawing.Point(5, 24)
        Me.txtHalfRetention.MaxLength = 13
        Me.txtHalfRetention.Name = "txtHalfRetention"
        Me.txtHalfRetention.Size = New System.Drawing.Size(65, 21)
        Me.txtHalfRetention.TabIndex = 7
        Me.txtHalfRetention.Text = "0.00"
        Me.txtHalfRetention.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDividerFullRetention
        '
        Me.pnlDividerFullRetention.BackColor = System.Drawing.Color.Gray
        Me.pnlDividerFullRetention.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDividerFullRetention.Location = New System.Drawing.Point(75, 0)
        Me.pnlDividerFullRetention.Name = "pnlDividerFullRetention"
        Me.pnlDividerFullRetention.Size = New System.Drawing.Size(1, 62)
        Me.pnlDividerFullRetention.TabIndex = 22
        '
        'pnlFullRetention
        '
        Me.pnlFullRetention.BackColor = System.Drawing.SystemColors.Control
        Me.pnlFullRetention.Controls.Add(Me.pnlInnerFullRetention)
        Me.pnlFullRetention.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlFullRetention.Location = New System.Drawing.Point(0, 0)
        Me.pnlFullRetention.Name = "pnlFullRetention"
        Me.pnlFullRetention.Size = New System.Drawing.Size(75, 62)
        Me.pnlFullRetention.TabIndex = 21
        '
        'pnlInnerFullRetention
        '
        Me.pnlInnerFullRetention.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerFullRetention.Controls.Add(Me.txtPreviousFull)
        Me.pnlInnerFullRetention.Controls.Add(Me.txtFullRetention)
        Me.pnlInnerFullRetention.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerFullRetention.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerFullRetention.Name = "pnlInnerFullRetention"
        Me.pnlInnerFullRetention.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.pnlInnerFullRetention.Size = New System.Drawing.Size(75, 62)
        Me.pnlInnerFullRetention.TabIndex = 2
        '
        'txtPreviousFull
        '
        Me.txtPreviousFull.BackColor = System.Drawing.SystemColors.Control
        Me.txtPreviousFull.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreviousFull.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousFull.ForeColor = System.Drawing.Color.Black
        Me.txtPreviousFull.Location = New System.Drawing.Point(5, 8)
        Me.txtPreviousFull.MaxLength = 10
        Me.txtPreviousFull.Name = "txtPreviousFull"
        Me.txtPreviousFull.ReadOnly = True
        Me.txtPreviousFull.Size = New System.Drawing.Size(65, 14)
        Me.txtPreviousFull.TabIndex = 9
        Me.txtPreviousFull.TabStop = False
        Me.txtPreviousFull.Text = "0.00"
        Me.txtPreviousFull.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPreviousFull.Visible = False
        '
        'txtFullRetention
        '
        Me.txtFullRetention.BackColor = System.Drawing.SystemColors.Control
        Me.txtFullRetention.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFullRetention.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFullRetention.ForeColor = System.Drawing.Color.Black
        Me.txtFullRetention.Location = New System.Drawing.Point(5, 24)
        Me.txtFullRetention.MaxLength = 13
        Me.txtFullRetention.Name = "txtFullRetention"
        Me.txtFullRetention.Size = New System.Drawing.Size(65, 21)
        Me.txtFullRetention.TabIndex = 7
        Me.txtFullRetention.Text = "0.00"
        Me.txtFullRetention.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlTotalRetention
        '
        Me.pnlTotalRetention.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTotalRetention.Controls.Add(Me.pnlInnerTotalRetention)
        Me.pnlTotalRetention.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTotalRetention.Location = New System.Drawing.Point(504, 1)
        Me.pnlTotalRetention.Name = "pnlTotalRetention"
        Me.pnlTotalRetention.Size = New System.Drawing.Size(75, 62)
        Me.pnlTotalRetention.TabIndex = 62
        '
        'pnlInnerTotalRetention
        '
        Me.pnlInnerTotalRetention.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerTotalRetention.Controls.Add(Me.txtTotalRetention)
        Me.pnlInnerTotalRetention.Controls.Add(Me.txtPreviousTotal)
        Me.pnlInnerTotalRetention.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerTotalRetention.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerTotalRetention.Name = "pnlInnerTotalRetention"
        Me.pnlInnerTotalRetention.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.pnlInnerTotalRetention.Size = New System.Drawing.Size(75, 62)
        Me.pnlInnerTotalRetention.TabIndex = 5
        '
        'txtPreviousTotal
        '
        Me.txtPreviousTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPreviousTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreviousTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousTotal.ForeColor = System.Drawing.Color.Black
        Me.txtPreviousTotal.Location = New System.Drawing.Point(5, 8)
        Me.txtPreviousTotal.MaxLength = 10
        Me.txtPreviousTotal.Name = "txtPreviousTotal"
        Me.txtPreviousTotal.ReadOnly = True
        Me.txtPreviousTotal.Size = New System.Drawing.Size(65, 14)
        Me.txtPreviousTotal.TabIndex = 8
        Me.txtPreviousTotal.TabStop = False
        Me.txtPreviousTotal.Text = "0.00"
        Me.txtPreviousTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPreviousTotal.Visible = False
        '
        'pnlDividerTotalRetention
        '
        Me.pnlDividerTotalRetention.BackColor = System.Drawing.Color.Gray
        Me.pnlDividerTotalRetention.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDividerTotalRetention.Location = New System.Drawing.Point(579, 1)
        Me.pnlDividerTotalRetention.Name = "pnlDividerTotalRetention"
        Me.pnlDividerTotalRetention.Size = New System.Drawing.Size(1, 62)
        Me.pnlDividerTotalRetention.TabIndex = 61
        '
        'pnlNetValue
        '
        Me.pnlNetValue.BackColor = System.Drawing.SystemColors.Control
        Me.pnlNetValue.Controls.Add(Me.pnlInnerNet)
        Me.pnlNetValue.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlNetValue.Location = New System.Drawing.Point(580, 1)
        Me.pnlNetValue.Name = "pnlNetValue"
        Me.pnlNetValue.Size = New System.Drawing.Size(75, 62)
        Me.pnlNetValue.TabIndex = 60
        '
        'pnlInnerNet
        '
        Me.pnlInnerNet.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerNet.Controls.Add(Me.txtNetValuation)
        Me.pnlInnerNet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerNet.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerNet.Name = "pnlInnerNet"
        Me.pnlInnerNet.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.pnlInnerNet.Size = New System.Drawing.Size(75, 62)
        Me.pnlInnerNet.TabIndex = 6
        '
        'txtNetValuation
        '
        Me.txtNetValuation.BackColor = System.Drawing.SystemColors.Control
        Me.txtNetValuation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNetValuation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetValuation.ForeColor = System.Drawing.Color.Black
        Me.txtNetValuation.Location = New System.Drawing.Point(5, 24)
        Me.txtNetValuation.MaxLength = 10
        Me.txtNetValuation.Name = "txtNetValuation"
        Me.txtNetValuation.ReadOnly = True
        Me.txtNetValuation.Size = New System.Drawing.Size(65, 14)
        Me.txtNetValuation.TabIndex = 7
        Me.txtNetValuation.TabStop = False
        Me.txtNetValuation.Text = "0.00"
        Me.txtNetValuation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDividerNetValue
        '
        Me.pnlDividerNetValue.BackColor = System.Drawing.Color.Gray
        Me.pnlDividerNetValue.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDividerNetValue.Location = New System.Drawing.Point(655, 1)
        Me.pnlDividerNetValue.Name = "pnlDividerNetValue"
        Me.pnlDividerNetValue.Size = New System.Drawing.Size(1, 62)
        Me.pnlDividerNetValue.TabIndex = 59
        '
        'pnlPrevious
        '
        Me.pnlPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.pnlPrevious.Controls.Add(Me.pnlInnerPrevious)
        Me.pnlPrevious.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlPrevious.Location = New System.Drawing.Point(656, 1)
        Me.pnlPrevious.Name = "pnlPrevious"
        Me.pnlPrevious.Size = New System.Drawing.Size(75, 62)
        Me.pnlPrevious.TabIndex = 58
        '
        'pnlInnerPrevious
        '
        Me.pnlInnerPrevious.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerPrevious.Controls.Add(Me.txtPrevious)
        Me.pnlInnerPrevious.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerPrevious.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerPrevious.Name = "pnlInnerPrevious"
        Me.pnlInnerPrevious.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.pnlInnerPrevious.Size = New System.Drawing.Size(75, 62)
        Me.pnlInnerPrevious.TabIndex = 7
        '
        'txtPrevious
        '
        Me.txtPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.txtPrevious.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrevious.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevious.ForeColor = System.Drawing.Color.Black
        Me.txtPrevious.Location = New System.Drawing.Point(5, 24)
        Me.txtPrevious.MaxLength = 10
        Me.txtPrevious.Name = "txtPrevious"
        Me.txtPrevious.ReadOnly = True
        Me.txtPrevious.Size = New System.Drawing.Size(65, 14)
        Me.txtPrevious.TabIndex = 7
        Me.txtPrevious.TabStop = False
        Me.txtPrevious.Text = "0.00"
        Me.txtPrevious.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDividerPrevious
        '
        Me.pnlDividerPrevious.BackColor = System.Drawing.Color.Gray
        Me.pnlDividerPrevious.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDividerPrevious.Location = New System.Drawing.Point(731, 1)
        Me.pnlDividerPrevious.Name = "pnlDividerPrevious"
        Me.pnlDividerPrevious.Size = New System.Drawing.Size(1, 62)
        Me.pnlDividerPrevious.TabIndex = 57
        '
        'pnlBalanceDue
        '
        Me.pnlBalanceDue.BackColor = System.Drawing.SystemColors.Control
        Me.pnlBalanceDue.Controls.Add(Me.pnlInnerBalance)
        Me.pnlBalanceDue.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlBalanceDue.Location = New System.Drawing.Point(732, 1)
        Me.pnlBalanceDue.Name = "pnlBalanceDue"
        Me.pnlBalanceDue.Size = New System.Drawing.Size(75, 62)
        Me.pnlBalanceDue.TabIndex = 56
        '
        'pnlInnerBalance
        '
        Me.pnlInnerBalance.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerBalance.Controls.Add(Me.txtBalance)
        Me.pnlInnerBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerBalance.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerBalance.Name = "pnlInnerBalance"
        Me.pnlInnerBalance.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.pnlInnerBalance.Size = New System.Drawing.Size(75, 62)
        Me.pnlInnerBalance.TabIndex = 8
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalance.ForeColor = System.Drawing.Color.Black
        Me.txtBalance.Location = New System.Drawing.Point(5, 24)
        Me.txtBalance.MaxLength = 10
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        Me.txtBalance.Size = New System.Drawing.Size(65, 14)
        Me.txtBalance.TabIndex = 9
        Me.txtBalance.TabStop = False
        Me.txtBalance.Text = "0.00"
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        '
        'lblNSCname
        '
        Me.lblNSCname.BackColor = System.Drawing.Color.DimGray
        Me.lblNSCname.ButtonType = SynoNia.CAFgen_Button.button_type.Contractor
        Me.lblNSCname.Caption = ""
        Me.lblNSCname.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNSCname.Elipses = True
        Me.lblNSCname.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCname.ForeColor = System.Drawing.Color.Black
        Me.lblNSCname.IsForMainContractor = False
        Me.lblNSCname.IsReallyIssued = True
        Me.lblNSCname.Issued = False
        Me.lblNSCname.Location = New System.Drawing.Point(0, 16)
        Me.lblNSCname.Name = "lblNSCname"
        Me.lblNSCname.Size = New System.Drawing.Size(127, 16)
        Me.lblNSCname.TabIndex = 20
        '
        'txtTotalRetention
        '
        Me.txtTotalRetention.BackColor = System.Drawing.Color.DimGray
        Me.txtTotalRetention.ButtonType = SynoNia.CAFgen_Button.button_type.RetentionAmount
        Me.txtTotalRetention.Caption = "0.00"
        Me.txtTotalRetention.Elipses = True
        Me.txtTotalRetention.IsForMainContractor = False
        Me.txtTotalRetention.IsReallyIssued = True
        Me.txtTotalRetention.Issued = False
        Me.txtTotalRetention.Location = New System.Drawing.Point(5, 24)
        Me.txtTotalRetention.Name = "txtTotalRetention"
        Me.txtTotalRetention.Size = New System.Drawing.Size(66, 20)
        Me.txtTotalRetention.TabIndex = 96
        '
        'RetentionItem
        '
        Me.Controls.Add(Me.pnlItem)
        Me.Name = "RetentionItem"
        Me.Size = New System.Drawing.Size(808, 64)
        Me.pnlItem.ResumeLayout(False)
        Me.pnlContractor.ResumeLayout(False)
        Me.pnlInnerContractor.ResumeLayout(False)
        Me.pnlDropDown.ResumeLayout(False)
        Me.pnlContractorDetails.ResumeLayout(False)
        Me.pnlGrossValuation.ResumeLayout(False)
        Me.pnlInnerGrossValuation.ResumeLayout(False)
        Me.pnlInnerGrossValuation.PerformLayout()
        Me.pnlAmountSubjectTo.ResumeLayout(False)
        Me.pnlNilRetention.ResumeLayout(False)
        Me.pnlInnerNilRetention.ResumeLayout(False)
        Me.pnlInnerNilRetention.PerformLayout()
        Me.pnlHalfRetention.ResumeLayout(False)
        Me.pnlInnerHalfRetention.ResumeLayout(False)
        Me.pnlInnerHalfRetention.PerformLayout()
        Me.pnlFullRetention.ResumeLayout(False)
        Me.pnlInnerFullRetention.ResumeLayout(False)
        Me.pnlInnerFullRetention.PerformLayout()
        Me.pnlTotalRetention.ResumeLayout(False)
        Me.pnlInnerTotalRetention.ResumeLayout(False)
        Me.pnlInnerTotalRetention.PerformLayout()
        Me.pnlNetValue.ResumeLayout(False)
        Me.pnlInnerNet.ResumeLayout(False)
        Me.pnlInnerNet.PerformLayout()
        Me.pnlPrevious.ResumeLayout(False)
        Me.pnlInnerPrevious.ResumeLayout(False)
        Me.pnlInnerPrevious.PerformLayout()
        Me.pnlBalanceDue.ResumeLayout(False)
        Me.pnlInnerBalance.ResumeLayout(False)
        Me.pnlInnerBalance.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDividerNilRetention As System.Windows.Forms.Panel

End Class
