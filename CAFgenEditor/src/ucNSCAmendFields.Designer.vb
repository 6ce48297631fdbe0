<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNSCAmendFields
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

    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol1 As System.Windows.Forms.Label
    Public WithEvents txtAdvancePayment As System.Windows.Forms.TextBox
    Public WithEvents lblNSCRef As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblNSCRef = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblMonetarySymbol1 = New System.Windows.Forms.Label
        Me.txtAdvancePayment = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.Label6)
        Me.pnlMain.Controls.Add(Me.lblNSCRef)
        Me.pnlMain.Controls.Add(Me.lblMonetarySymbol1)
        Me.pnlMain.Controls.Add(Me.txtAdvancePayment)
        Me.pnlMain.Controls.Add(Me.Label7)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(544, 60)
        Me.pnlMain.TabIndex = 0
        '
        'lblNSCRef
        '
        Me.lblNSCRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCRef.Location = New System.Drawing.Point(8, 8)
        Me.lblNSCRef.Name = "lblNSCRef"
        Me.lblNSCRef.Size = New System.Drawing.Size(96, 16)
        Me.lblNSCRef.TabIndex = 37
        Me.lblNSCRef.Text = "NSCRef"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 16)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Advance Payment:"
        '
        'lblMonetarySymbol1
        '
        Me.lblMonetarySymbol1.Location = New System.Drawing.Point(112, 32)
        Me.lblMonetarySymbol1.Name = "lblMonetarySymbol1"
        Me.lblMonetarySymbol1.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol1.TabIndex = 36
        Me.lblMonetarySymbol1.Text = "£"
        '
        'txtAdvancePayment
        '
        Me.txtAdvancePayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvancePayment.Location = New System.Drawing.Point(128, 30)
        Me.txtAdvancePayment.MaxLength = 20
        Me.txtAdvancePayment.Name = "txtAdvancePayment"
        Me.txtAdvancePayment.Size = New System.Drawing.Size(184, 20)
        Me.txtAdvancePayment.TabIndex = 34
        Me.txtAdvancePayment.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(328, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(208, 40)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "This will set the advance payment of the NSC and be applied to all it's future Co" & _
            "ntract Administration Forms"
        '
        'ucNSCAmendFields
        '
        Me.Controls.Add(Me.pnlMain)
        Me.DockPadding.All = 2
        Me.Name = "ucNSCAmendFields"
        Me.Size = New System.Drawing.Size(548, 64)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
