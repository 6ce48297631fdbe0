Partial Class ucNSCInProgress
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol1 As System.Windows.Forms.Label
    Public WithEvents lblNSCRef As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents txtAmountCertToDate As System.Windows.Forms.TextBox
    Public WithEvents txtTotReimbursementAdvPayment As System.Windows.Forms.TextBox
    Friend WithEvents lblMonetarySymbol5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtAmountCertToDate = New System.Windows.Forms.TextBox
        Me.lblMonetarySymbol1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblNSCRef = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtTotReimbursementAdvPayment = New System.Windows.Forms.TextBox
        Me.lblMonetarySymbol5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAmountCertToDate
        '
        Me.txtAmountCertToDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountCertToDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountCertToDate.Location = New System.Drawing.Point(336, 56)
        Me.txtAmountCertToDate.MaxLength = 20
        Me.txtAmountCertToDate.Name = "txtAmountCertToDate"
        Me.txtAmountCertToDate.Size = New System.Drawing.Size(184, 20)
        Me.txtAmountCertToDate.TabIndex = 1
        Me.txtAmountCertToDate.Text = ""
        '
        'lblMonetarySymbol1
        '
        Me.lblMonetarySymbol1.Location = New System.Drawing.Point(320, 56)
        Me.lblMonetarySymbol1.Name = "lblMonetarySymbol1"
        Me.lblMonetarySymbol1.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol1.TabIndex = 33
        Me.lblMonetarySymbol1.Text = "£"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 16)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "*Amount certified to date:"
        '
        'lblNSCRef
        '
        Me.lblNSCRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCRef.Location = New System.Drawing.Point(8, 8)
        Me.lblNSCRef.Name = "lblNSCRef"
        Me.lblNSCRef.Size = New System.Drawing.Size(96, 16)
        Me.lblNSCRef.TabIndex = 35
        Me.lblNSCRef.Text = "NSCRef"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtTotReimbursementAdvPayment)
        Me.Panel1.Controls.Add(Me.lblMonetarySymbol5)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblNSCRef)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lblMonetarySymbol1)
        Me.Panel1.Controls.Add(Me.txtAmountCertToDate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(532, 84)
        Me.Panel1.TabIndex = 36
        '
        'txtTotReimbursementAdvPayment
        '
        Me.txtTotReimbursementAdvPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotReimbursementAdvPayment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotReimbursementAdvPayment.Location = New System.Drawing.Point(336, 32)
        Me.txtTotReimbursementAdvPayment.MaxLength = 20
        Me.txtTotReimbursementAdvPayment.Name = "txtTotReimbursementAdvPayment"
        Me.txtTotReimbursementAdvPayment.Size = New System.Drawing.Size(184, 20)
        Me.txtTotReimbursementAdvPayment.TabIndex = 0
        Me.txtTotReimbursementAdvPayment.Text = ""
        '
        'lblMonetarySymbol5
        '
        Me.lblMonetarySymbol5.Location = New System.Drawing.Point(320, 32)
        Me.lblMonetarySymbol5.Name = "lblMonetarySymbol5"
        Me.lblMonetarySymbol5.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol5.TabIndex = 40
        Me.lblMonetarySymbol5.Text = "£"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(328, 16)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "*Reimbursement of sub-contractor advance payment to date:"
        '
        'ucNSCInProgress
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.DockPadding.All = 2
        Me.Name = "ucNSCInProgress"
        Me.Size = New System.Drawing.Size(536, 88)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
