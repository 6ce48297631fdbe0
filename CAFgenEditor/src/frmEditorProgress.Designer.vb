<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorProgress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentHeader1 As CAFgenEditor.ucPaymentHeader
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlSum As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentFooter1 As CAFgenEditor.ucPaymentFooter
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentBodyMW1 As ucPaymentBodyMW
    Public WithEvents pnlMain As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorProgress))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New CAFgenEditor.ucPaymentHeader()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlSum = New System.Windows.Forms.Panel()
        Me.UcPaymentFooter1 = New CAFgenEditor.ucPaymentFooter()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.UcPaymentBodyMW1 = New CAFgenEditor.ucPaymentBodyMW()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlSum.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlTop.Controls.Add(Me.UcPaymentHeader1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(1, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(524, 264)
        Me.pnlTop.TabIndex = 72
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
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(524, 264)
        Me.UcPaymentHeader1.TabIndex = 0
        Me.UcPaymentHeader1.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.pnlSum)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlBottom.Location = New System.Drawing.Point(1, 616)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.pnlBottom.Size = New System.Drawing.Size(524, 120)
        Me.pnlBottom.TabIndex = 73
        '
        'pnlSum
        '
        Me.pnlSum.BackColor = System.Drawing.Color.Transparent
        Me.pnlSum.Controls.Add(Me.UcPaymentFooter1)
        Me.pnlSum.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSum.Location = New System.Drawing.Point(1, 0)
        Me.pnlSum.Name = "pnlSum"
        Me.pnlSum.Size = New System.Drawing.Size(522, 112)
        Me.pnlSum.TabIndex = 67
        '
        'UcPaymentFooter1
        '
        Me.UcPaymentFooter1.BackColor = System.Drawing.Color.White
        Me.UcPaymentFooter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPaymentFooter1.Location = New System.Drawing.Point(0, 0)
        Me.UcPaymentFooter1.Name = "UcPaymentFooter1"
        Me.UcPaymentFooter1.Size = New System.Drawing.Size(522, 112)
        Me.UcPaymentFooter1.TabIndex = 0
        Me.UcPaymentFooter1.TabStop = False
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMiddle.Controls.Add(Me.UcPaymentBodyMW1)
        Me.pnlMiddle.Controls.Add(Me.pnlTop)
        Me.pnlMiddle.Controls.Add(Me.pnlBottom)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.pnlMiddle.Size = New System.Drawing.Size(526, 736)
        Me.pnlMiddle.TabIndex = 74
        '
        'UcPaymentBodyMW1
        '
        Me.UcPaymentBodyMW1.BackColor = System.Drawing.Color.White
        Me.UcPaymentBodyMW1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPaymentBodyMW1.Location = New System.Drawing.Point(1, 264)
        Me.UcPaymentBodyMW1.Name = "UcPaymentBodyMW1"
        Me.UcPaymentBodyMW1.Size = New System.Drawing.Size(524, 352)
        Me.UcPaymentBodyMW1.TabIndex = 4
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(526, 736)
        Me.pnlMain.TabIndex = 75
        '
        'frmEditorProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(536, 736)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorProgress"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlSum.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
