<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReimbursementItem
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

    Friend WithEvents pnlItem As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerCumReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlCumReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider3 As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerAppReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlAppReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider2 As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerTotPrevReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlTotPrevReimb As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider0 As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerAdvancePay As System.Windows.Forms.Panel
    Friend WithEvents pnlAdvancePay As System.Windows.Forms.Panel
    Friend WithEvents pnlContractor As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerContractor As System.Windows.Forms.Panel
    Friend WithEvents pnlContractorDetails As System.Windows.Forms.Panel
    Friend WithEvents lblNSCworks As System.Windows.Forms.Label
    Friend WithEvents lblNSCid As System.Windows.Forms.Label
    Friend WithEvents pnlDropDown As System.Windows.Forms.Panel
    Friend WithEvents txtAdvancePayment As System.Windows.Forms.TextBox
    Friend WithEvents txtPreviousReimburse As System.Windows.Forms.TextBox
    Friend WithEvents txtThisReimburse As System.Windows.Forms.TextBox
    Friend WithEvents txtCumulativeReimburse As System.Windows.Forms.TextBox
    Private WithEvents lblNSCname As CAFgen_Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlItem = New System.Windows.Forms.Panel
        Me.pnlContractor = New System.Windows.Forms.Panel
        Me.pnlInnerContractor = New System.Windows.Forms.Panel
        Me.pnlDropDown = New System.Windows.Forms.Panel
        Me.pnlContractorDetails = New System.Windows.Forms.Panel
        Me.lblNSCworks = New System.Windows.Forms.Label
        Me.lblNSCname = New CAFgen_Button
        Me.lblNSCid = New System.Windows.Forms.Label
        Me.pnlDivider0 = New System.Windows.Forms.Panel
        Me.pnlAdvancePay = New System.Windows.Forms.Panel
        Me.pnlInnerAdvancePay = New System.Windows.Forms.Panel
        Me.txtAdvancePayment = New System.Windows.Forms.TextBox
        Me.pnlDivider = New System.Windows.Forms.Panel
        Me.pnlTotPrevReimb = New System.Windows.Forms.Panel
        Me.pnlInnerTotPrevReimb = New System.Windows.Forms.Panel
        Me.txtPreviousReimburse = New System.Windows.Forms.TextBox
        Me.pnlDivider2 = New System.Windows.Forms.Panel
        Me.pnlAppReimb = New System.Windows.Forms.Panel
        Me.pnlInnerAppReimb = New System.Windows.Forms.Panel
        Me.txtThisReimburse = New System.Windows.Forms.TextBox
        Me.pnlDivider3 = New System.Windows.Forms.Panel
        Me.pnlCumReimb = New System.Windows.Forms.Panel
        Me.pnlInnerCumReimb = New System.Windows.Forms.Panel
        Me.txtCumulativeReimburse = New System.Windows.Forms.TextBox
        Me.pnlItem.SuspendLayout()
        Me.pnlContractor.SuspendLayout()
        Me.pnlInnerContractor.SuspendLayout()
        Me.pnlDropDown.SuspendLayout()
        Me.pnlContractorDetails.SuspendLayout()
        Me.pnlAdvancePay.SuspendLayout()
        Me.pnlInnerAdvancePay.SuspendLayout()
        Me.pnlTotPrevReimb.SuspendLayout()
        Me.pnlInnerTotPrevReimb.SuspendLayout()
        Me.pnlAppReimb.SuspendLayout()
        Me.pnlInnerAppReimb.SuspendLayout()
        Me.pnlCumReimb.SuspendLayout()
        Me.pnlInnerCumReimb.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlItem
        '
        Me.pnlItem.BackColor = System.Drawing.Color.DimGray
        Me.pnlItem.Controls.Add(Me.pnlContractor)
        Me.pnlItem.Controls.Add(Me.pnlDivider0)
        Me.pnlItem.Controls.Add(Me.pnlAdvancePay)
        Me.pnlItem.Controls.Add(Me.pnlDivider)
        Me.pnlItem.Controls.Add(Me.pnlTotPrevReimb)
        Me.pnlItem.Controls.Add(Me.pnlDivider2)
        Me.pnlItem.Controls.Add(Me.pnlAppReimb)
        Me.pnlItem.Controls.Add(Me.pnlDivider3)
        Me.pnlItem.Controls.Add(Me.pnlCumReimb)
        Me.pnlItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItem.DockPadding.All = 1
        Me.pnlItem.Location = New System.Drawing.Point(1, 1)
        Me.pnlItem.Name = "pnlItem"
        Me.pnlItem.Size = New System.Drawing.Size(598, 54)
        Me.pnlItem.TabIndex = 9
        '
        'pnlContractor
        '
        Me.pnlContractor.BackColor = System.Drawing.SystemColors.Control
        Me.pnlContractor.Controls.Add(Me.pnlInnerContractor)
        Me.pnlContractor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContractor.Location = New System.Drawing.Point(1, 1)
        Me.pnlContractor.Name = "pnlContractor"
        Me.pnlContractor.Size = New System.Drawing.Size(292, 52)
        Me.pnlContractor.TabIndex = 25
        '
        'pnlInnerContractor
        '
        Me.pnlInnerContractor.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerContractor.Controls.Add(Me.pnlDropDown)
        Me.pnlInnerContractor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerContractor.DockPadding.All = 5
        Me.pnlInnerContractor.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerContractor.Name = "pnlInnerContractor"
        Me.pnlInnerContractor.Size = New System.Drawing.Size(292, 52)
        Me.pnlInnerContractor.TabIndex = 0
        '
        'pnlDropDown
        '
        Me.pnlDropDown.BackColor = System.Drawing.Color.Transparent
        Me.pnlDropDown.Controls.Add(Me.pnlContractorDetails)
        Me.pnlDropDown.Controls.Add(Me.lblNSCid)
        Me.pnlDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDropDown.DockPadding.All = 5
        Me.pnlDropDown.Location = New System.Drawing.Point(5, 5)
        Me.pnlDropDown.Name = "pnlDropDown"
        Me.pnlDropDown.Size = New System.Drawing.Size(282, 42)
        Me.pnlDropDown.TabIndex = 9
        '
        'pnlContractorDetails
        '
        Me.pnlContractorDetails.BackColor = System.Drawing.Color.Transparent
        Me.pnlContractorDetails.Controls.Add(Me.lblNSCworks)
        Me.pnlContractorDetails.Controls.Add(Me.lblNSCname)
        Me.pnlContractorDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContractorDetails.Location = New System.Drawing.Point(64, 5)
        Me.pnlContractorDetails.Name = "pnlContractorDetails"
        Me.pnlContractorDetails.Size = New System.Drawing.Size(213, 32)
        Me.pnlContractorDetails.TabIndex = 12
        '
        'lblNSCworks
        '
        Me.lblNSCworks.BackColor = System.Drawing.Color.Transparent
        Me.lblNSCworks.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNSCworks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCworks.ForeColor = System.Drawing.Color.Black
        Me.lblNSCworks.Location = New System.Drawing.Point(0, 16)
        Me.lblNSCworks.Name = "lblNSCworks"
        Me.lblNSCworks.Size = New System.Drawing.Size(213, 16)
        Me.lblNSCworks.TabIndex = 16
        '
        'lblNSCname
        '
        Me.lblNSCname.BackColor = System.Drawing.Color.DimGray
        Me.lblNSCname.ButtonType = CAFgen_Button.button_type.Contractor
        Me.lblNSCname.Caption = "<contractor>"
        Me.lblNSCname.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNSCname.Elipses = True
        Me.lblNSCname.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCname.ForeColor = System.Drawing.Color.Black
        Me.lblNSCname.IsForMainContractor = False
        Me.lblNSCname.IsReallyIssued = True
        Me.lblNSCname.Issued = False
        Me.lblNSCname.Location = New System.Drawing.Point(0, 0)
        Me.lblNSCname.Name = "lblNSCname"
        Me.lblNSCname.Size = New System.Drawing.Size(213, 16)
        Me.lblNSCname.TabIndex = 15
        '
        'lblNSCid
        '
        Me.lblNSCid.BackColor = System.Drawing.Color.Transparent
        Me.lblNSCid.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNSCid.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCid.ForeColor = System.Drawing.Color.Black
        Me.lblNSCid.Location = New System.Drawing.Point(5, 5)
        Me.lblNSCid.Name = "lblNSCid"
        Me.lblNSCid.Size = New System.Drawing.Size(59, 32)
        Me.lblNSCid.TabIndex = 5
        '
        'pnlDivider0
        '
        Me.pnlDivider0.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider0.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider0.Location = New System.Drawing.Point(293, 1)
        Me.pnlDivider0.Name = "pnlDivider0"
        Me.pnlDivider0.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider0.TabIndex = 23
        '
        'pnlAdvancePay
        '
        Me.pnlAdvancePay.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAdvancePay.Controls.Add(Me.pnlInnerAdvancePay)
        Me.pnlAdvancePay.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAdvancePay.Location = New System.Drawing.Point(294, 1)
        Me.pnlAdvancePay.Name = "pnlAdvancePay"
        Me.pnlAdvancePay.Size = New System.Drawing.Size(75, 52)
        Me.pnlAdvancePay.TabIndex = 22
        '
        'pnlInnerAdvancePay
        '
        Me.pnlInnerAdvancePay.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerAdvancePay.Controls.Add(Me.txtAdvancePayment)
        Me.pnlInnerAdvancePay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerAdvancePay.DockPadding.Bottom = 10
        Me.pnlInnerAdvancePay.DockPadding.Left = 5
        Me.pnlInnerAdvancePay.DockPadding.Right = 5
        Me.pnlInnerAdvancePay.DockPadding.Top = 10
        Me.pnlInnerAdvancePay.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerAdvancePay.Name = "pnlInnerAdvancePay"
        Me.pnlInnerAdvancePay.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerAdvancePay.TabIndex = 1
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
        'pnlDivider
        '
        Me.pnlDivider.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider.Location = New System.Drawing.Point(369, 1)
        Me.pnlDivider.Name = "pnlDivider"
        Me.pnlDivider.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider.TabIndex = 19
        '
        'pnlTotPrevReimb
        '
        Me.pnlTotPrevReimb.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTotPrevReimb.Controls.Add(Me.pnlInnerTotPrevReimb)
        Me.pnlTotPrevReimb.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTotPrevReimb.Location = New System.Drawing.Point(370, 1)
        Me.pnlTotPrevReimb.Name = "pnlTotPrevReimb"
        Me.pnlTotPrevReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlTotPrevReimb.TabIndex = 18
        '
        'pnlInnerTotPrevReimb
        '
        Me.pnlInnerTotPrevReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerTotPrevReimb.Controls.Add(Me.txtPreviousReimburse)
        Me.pnlInnerTotPrevReimb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerTotPrevReimb.DockPadding.Bottom = 10
        Me.pnlInnerTotPrevReimb.DockPadding.Left = 5
        Me.pnlInnerTotPrevReimb.DockPadding.Right = 5
        Me.pnlInnerTotPrevReimb.DockPadding.Top = 10
        Me.pnlInnerTotPrevReimb.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerTotPrevReimb.Name = "pnlInnerTotPrevReimb"
        Me.pnlInnerTotPrevReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerTotPrevReimb.TabIndex = 2
        '
        'txtPreviousReimburse
        '
        Me.txtPreviousReimburse.BackColor = System.Drawing.SystemColors.Control
        Me.txtPreviousReimburse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreviousReimburse.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPreviousReimburse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousReimburse.ForeColor = System.Drawing.Color.Black
        Me.txtPreviousReimburse.Location = New System.Drawing.Point(5, 10)
        Me.txtPreviousReimburse.MaxLength = 10
        Me.txtPreviousReimburse.Name = "txtPreviousReimburse"
        Me.txtPreviousReimburse.ReadOnly = True
        Me.txtPreviousReimburse.Size = New System.Drawing.Size(65, 14)
        Me.txtPreviousReimburse.TabIndex = 7
        Me.txtPreviousReimburse.TabStop = False
        Me.txtPreviousReimburse.Text = "0.00"
        Me.txtPreviousReimburse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDivider2
        '
        Me.pnlDivider2.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider2.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider2.Location = New System.Drawing.Point(445, 1)
        Me.pnlDivider2.Name = "pnlDivider2"
        Me.pnlDivider2.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider2.TabIndex = 17
        '
        'pnlAppReimb
        '
        Me.pnlAppReimb.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAppReimb.Controls.Add(Me.pnlInnerAppReimb)
        Me.pnlAppReimb.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAppReimb.Location = New System.Drawing.Point(446, 1)
        Me.pnlAppReimb.Name = "pnlAppReimb"
        Me.pnlAppReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlAppReimb.TabIndex = 16
        '
        'pnlInnerAppReimb
        '
        Me.pnlInnerAppReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerAppReimb.Controls.Add(Me.txtThisReimburse)
        Me.pnlInnerAppReimb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerAppReimb.DockPadding.Bottom = 10
        Me.pnlInnerAppReimb.DockPadding.Left = 5
        Me.pnlInnerAppReimb.DockPadding.Right = 5
        Me.pnlInnerAppReimb.DockPadding.Top = 10
        Me.pnlInnerAppReimb.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerAppReimb.Name = "pnlInnerAppReimb"
        Me.pnlInnerAppReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerAppReimb.TabIndex = 3
        '
        'txtThisReimburse
        '
        Me.txtThisReimburse.BackColor = System.Drawing.SystemColors.Control
        Me.txtThisReimburse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtThisReimburse.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtThisReimburse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThisReimburse.ForeColor = System.Drawing.Color.Black
        Me.txtThisReimburse.Location = New System.Drawing.Point(5, 10)
        Me.txtThisReimburse.MaxLength = 10
        Me.txtThisReimburse.Name = "txtThisReimburse"
        Me.txtThisReimburse.Size = New System.Drawing.Size(65, 21)
        Me.txtThisReimburse.TabIndex = 0
        Me.txtThisReimburse.Text = "0.00"
        Me.txtThisReimburse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDivider3
        '
        Me.pnlDivider3.BackColor = System.Drawing.Color.Gray
        Me.pnlDivider3.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider3.Location = New System.Drawing.Point(521, 1)
        Me.pnlDivider3.Name = "pnlDivider3"
        Me.pnlDivider3.Size = New System.Drawing.Size(1, 52)
        Me.pnlDivider3.TabIndex = 13
        '
        'pnlCumReimb
        '
        Me.pnlCumReimb.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCumReimb.Controls.Add(Me.pnlInnerCumReimb)
        Me.pnlCumReimb.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCumReimb.Location = New System.Drawing.Point(522, 1)
        Me.pnlCumReimb.Name = "pnlCumReimb"
        Me.pnlCumReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlCumReimb.TabIndex = 4
        '
        'pnlInnerCumReimb
        '
        Me.pnlInnerCumReimb.BackColor = System.Drawing.Color.Transparent
        Me.pnlInnerCumReimb.Controls.Add(Me.txtCumulativeReimburse)
        Me.pnlInnerCumReimb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerCumReimb.DockPadding.Bottom = 10
        Me.pnlInnerCumReimb.DockPadding.Left = 5
        Me.pnlInnerCumReimb.DockPadding.Right = 5
        Me.pnlInnerCumReimb.DockPadding.Top = 10
        Me.pnlInnerCumReimb.Location = New System.Drawing.Point(0, 0)
        Me.pnlInnerCumReimb.Name = "pnlInnerCumReimb"
        Me.pnlInnerCumReimb.Size = New System.Drawing.Size(75, 52)
        Me.pnlInnerCumReimb.TabIndex = 4
        '
        'txtCumulativeReimburse
        '
        Me.txtCumulativeReimburse.BackColor = System.Drawing.SystemColors.Control
        Me.txtCumulativeReimburse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCumulativeReimburse.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCumulativeReimburse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCumulativeReimburse.ForeColor = System.Drawing.Color.Black
        Me.txtCumulativeReimburse.Location = New System.Drawing.Point(5, 10)
        Me.txtCumulativeReimburse.MaxLength = 10
        Me.txtCumulativeReimburse.Name = "txtCumulativeReimburse"
        Me.txtCumulativeReimburse.ReadOnly = True
        Me.txtCumulativeReimburse.Size = New System.Drawing.Size(65, 14)
        Me.txtCumulativeReimburse.TabIndex = 9
        Me.txtCumulativeReimburse.TabStop = False
        Me.txtCumulativeReimburse.Text = "0.00"
        Me.txtCumulativeReimburse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ReimbursementItem
        '
        Me.Controls.Add(Me.pnlItem)
        Me.DockPadding.All = 1
        Me.Name = "ReimbursementItem"
        Me.Size = New System.Drawing.Size(600, 56)
        Me.pnlItem.ResumeLayout(False)
        Me.pnlContractor.ResumeLayout(False)
        Me.pnlInnerContractor.ResumeLayout(False)
        Me.pnlDropDown.ResumeLayout(False)
        Me.pnlContractorDetails.ResumeLayout(False)
        Me.pnlAdvancePay.ResumeLayout(False)
        Me.pnlInnerAdvancePay.ResumeLayout(False)
        Me.pnlTotPrevReimb.ResumeLayout(False)
        Me.pnlInnerTotPrevReimb.ResumeLayout(False)
        Me.pnlAppReimb.ResumeLayout(False)
        Me.pnlInnerAppReimb.ResumeLayout(False)
        Me.pnlCumReimb.ResumeLayout(False)
        Me.pnlInnerCumReimb.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
