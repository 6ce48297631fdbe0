<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFailToComplete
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
    Friend WithEvents UcPaymentHeader1 As CAFgenEditor.ucPaymentHeader
    Friend WithEvents UcNSCHeader1 As CAFgenEditor.ucNSCHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UcNSCWorks1 As CAFgenEditor.ucNSCWorks
    Friend WithEvents UcFailureToCompBody1 As CAFgenEditor.ucFailureToCompBody
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlInnerMiddle As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFailToComplete))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcNSCWorks1 = New CAFgenEditor.ucNSCWorks()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UcNSCHeader1 = New CAFgenEditor.ucNSCHeader()
        Me.UcPaymentHeader1 = New CAFgenEditor.ucPaymentHeader()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.UcFailureToCompBody1 = New CAFgenEditor.ucFailureToCompBody()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlInnerMiddle = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlInnerMiddle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlTop.Controls.Add(Me.UcNSCWorks1)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.UcNSCHeader1)
        Me.pnlTop.Controls.Add(Me.UcPaymentHeader1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(526, 356)
        Me.pnlTop.TabIndex = 0
        '
        'UcNSCWorks1
        '
        Me.UcNSCWorks1.BackColor = System.Drawing.Color.White
        Me.UcNSCWorks1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcNSCWorks1.Location = New System.Drawing.Point(0, 303)
        Me.UcNSCWorks1.Name = "UcNSCWorks1"
        Me.UcNSCWorks1.Size = New System.Drawing.Size(526, 56)
        Me.UcNSCWorks1.TabIndex = 2
        Me.UcNSCWorks1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 280)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(526, 23)
        Me.Label1.TabIndex = 91
        '
        'UcNSCHeader1
        '
        Me.UcNSCHeader1.BackColor = System.Drawing.Color.White
        Me.UcNSCHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcNSCHeader1.Location = New System.Drawing.Point(0, 232)
        Me.UcNSCHeader1.Name = "UcNSCHeader1"
        Me.UcNSCHeader1.Size = New System.Drawing.Size(526, 48)
        Me.UcNSCHeader1.TabIndex = 1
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
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(526, 232)
        Me.UcPaymentHeader1.TabIndex = 0
        Me.UcPaymentHeader1.TabStop = False
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.UcFailureToCompBody1)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(526, 316)
        Me.pnlMiddle.TabIndex = 1
        '
        'UcFailureToCompBody1
        '
        Me.UcFailureToCompBody1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UcFailureToCompBody1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcFailureToCompBody1.Location = New System.Drawing.Point(0, 0)
        Me.UcFailureToCompBody1.Name = "UcFailureToCompBody1"
        Me.UcFailureToCompBody1.Size = New System.Drawing.Size(526, 288)
        Me.UcFailureToCompBody1.TabIndex = 0
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.pnlInnerMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(526, 672)
        Me.pnlMain.TabIndex = 151
        '
        'pnlInnerMiddle
        '
        Me.pnlInnerMiddle.BackColor = System.Drawing.Color.Brown
        Me.pnlInnerMiddle.Controls.Add(Me.pnlMiddle)
        Me.pnlInnerMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInnerMiddle.Location = New System.Drawing.Point(0, 356)
        Me.pnlInnerMiddle.Name = "pnlInnerMiddle"
        Me.pnlInnerMiddle.Size = New System.Drawing.Size(526, 316)
        Me.pnlInnerMiddle.TabIndex = 153
        '
        'frmEditorFailToComplete
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(536, 712)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorFailToComplete"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlInnerMiddle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
