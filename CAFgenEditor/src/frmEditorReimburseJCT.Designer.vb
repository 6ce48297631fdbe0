<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorReimburseJCT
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorReimburseJCT))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.pnlMiddle = New System.Windows.Forms.Panel
        Me.lblSub = New System.Windows.Forms.Label
        Me.pnlMiddleTop = New System.Windows.Forms.Panel
        Me.pnlOmitAdd = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDividerNetValuation = New System.Windows.Forms.Label
        Me.lblNetValuation = New System.Windows.Forms.Label
        Me.lblItemDescription = New System.Windows.Forms.Label
        Me.lblDivider1 = New System.Windows.Forms.Label
        Me.lblPrevious = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.ucReimburseMain = New SynoNia.ReimbursementItem
        Me.ucReimburseTotal = New SynoNia.ReimbursementItem
        Me.UcMiniHeader1 = New CAFgenEditor.ucMiniHeader
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlMiddleTop.SuspendLayout()
        Me.pnlOmitAdd.SuspendLayout()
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
        Me.pnlTop.Size = New System.Drawing.Size(534, 180)
        Me.pnlTop.TabIndex = 0
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlBottom.Controls.Add(Me.ucReimburseTotal)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 528)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(534, 56)
        Me.pnlBottom.TabIndex = 3
        '
        'pnlMiddle
        '
        Me.pnlMiddle.AutoScroll = True
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.lblSub)
        Me.pnlMiddle.Controls.Add(Me.ucReimburseMain)
        Me.pnlMiddle.Controls.Add(Me.pnlMiddleTop)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 180)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(534, 348)
        Me.pnlMiddle.TabIndex = 2
        '
        'lblSub
        '
        Me.lblSub.BackColor = System.Drawing.Color.White
        Me.lblSub.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSub.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSub.ForeColor = System.Drawing.Color.Black
        Me.lblSub.Location = New System.Drawing.Point(0, 104)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Size = New System.Drawing.Size(534, 23)
        Me.lblSub.TabIndex = 23
        Me.lblSub.Text = "   Nominated Sub-Contrators:"
        Me.lblSub.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSub.Visible = False
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.Controls.Add(Me.pnlOmitAdd)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMiddleTop.Size = New System.Drawing.Size(534, 48)
        Me.pnlMiddleTop.TabIndex = 1
        '
        'pnlOmitAdd
        '
        Me.pnlOmitAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOmitAdd.Controls.Add(Me.Label2)
        Me.pnlOmitAdd.Controls.Add(Me.Label1)
        Me.pnlOmitAdd.Controls.Add(Me.lblDividerNetValuation)
        Me.pnlOmitAdd.Controls.Add(Me.lblNetValuation)
        Me.pnlOmitAdd.Controls.Add(Me.lblItemDescription)
        Me.pnlOmitAdd.Controls.Add(Me.lblDivider1)
        Me.pnlOmitAdd.Controls.Add(Me.lblPrevious)
        Me.pnlOmitAdd.Controls.Add(Me.Label18)
        Me.pnlOmitAdd.Controls.Add(Me.lblBalance)
        Me.pnlOmitAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOmitAdd.Location = New System.Drawing.Point(1, 1)
        Me.pnlOmitAdd.Name = "pnlOmitAdd"
        Me.pnlOmitAdd.Size = New System.Drawing.Size(532, 46)
        Me.pnlOmitAdd.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(226, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1, 44)
        Me.Label2.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(227, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 44)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Amount of advance payment"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDividerNetValuation
        '
        Me.lblDividerNetValuation.BackColor = System.Drawing.Color.DimGray
        Me.lblDividerNetValuation.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblDividerNetValuation.Location = New System.Drawing.Point(302, 0)
        Me.lblDividerNetValuation.Name = "lblDividerNetValuation"
        Me.lblDividerNetValuation.Size = New System.Drawing.Size(1, 44)
        Me.lblDividerNetValuation.TabIndex = 19
        '
        'lblNetValuation
        '
        Me.lblNetValuation.BackColor = System.Drawing.Color.Transparent
        Me.lblNetValuation.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblNetValuation.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.lblNetValuation.ForeColor = System.Drawing.Color.Black
        Me.lblNetValuation.Location = New System.Drawing.Point(303, 0)
        Me.lblNetValuation.Name = "lblNetValuation"
        Me.lblNetValuation.Size = New System.Drawing.Size(75, 44)
        Me.lblNetValuation.TabIndex = 18
        Me.lblNetValuation.Text = "Total previous reimbursement"
        Me.lblNetValuation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItemDescription
        '
        Me.lblItemDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblItemDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDescription.ForeColor = System.Drawing.Color.Black
        Me.lblItemDescription.Location = New System.Drawing.Point(0, 0)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(378, 44)
        Me.lblItemDescription.TabIndex = 16
        Me.lblItemDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDivider1
        '
        Me.lblDivider1.BackColor = System.Drawing.Color.DimGray
        Me.lblDivider1.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblDivider1.Location = New System.Drawing.Point(378, 0)
        Me.lblDivider1.Name = "lblDivider1"
        Me.lblDivider1.Size = New System.Drawing.Size(1, 44)
        Me.lblDivider1.TabIndex = 8
        '
        'lblPrevious
        '
        Me.lblPrevious.BackColor = System.Drawing.Color.Transparent
        Me.lblPrevious.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblPrevious.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.lblPrevious.ForeColor = System.Drawing.Color.Black
        Me.lblPrevious.Location = New System.Drawing.Point(379, 0)
        Me.lblPrevious.Name = "lblPrevious"
        Me.lblPrevious.Size = New System.Drawing.Size(75, 44)
        Me.lblPrevious.TabIndex = 7
        Me.lblPrevious.Text = "Reimbursement on this certificate"
        Me.lblPrevious.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.DimGray
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label18.Location = New System.Drawing.Point(454, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(1, 44)
        Me.Label18.TabIndex = 5
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.Transparent
        Me.lblBalance.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblBalance.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.lblBalance.ForeColor = System.Drawing.Color.Black
        Me.lblBalance.Location = New System.Drawing.Point(455, 0)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(75, 44)
        Me.lblBalance.TabIndex = 0
        Me.lblBalance.Text = "Cumulative reimbursement*"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(534, 584)
        Me.pnlMain.TabIndex = 85
        '
        'ucReimburseMain
        '
        Me.ucReimburseMain.AdvancePayment = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucReimburseMain.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ucReimburseMain.ContractorId = ""
        Me.ucReimburseMain.ContractorName = "Main Contractor"
        Me.ucReimburseMain.ContractorWorks = ""
        Me.ucReimburseMain.CumulativeReimbursement = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucReimburseMain.DescriptionBold = True
        Me.ucReimburseMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.ucReimburseMain.IsInPreviousStatement = False
        Me.ucReimburseMain.IsReallyIssued = False
        Me.ucReimburseMain.Location = New System.Drawing.Point(0, 48)
        Me.ucReimburseMain.Name = "ucReimburseMain"
        Me.ucReimburseMain.Padding = New System.Windows.Forms.Padding(1)
        Me.ucReimburseMain.PreviousReimbursement = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucReimburseMain.Size = New System.Drawing.Size(534, 56)
        Me.ucReimburseMain.TabIndex = 1
        Me.ucReimburseMain.ThisReimbursement = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'ucReimburseTotal
        '
        Me.ucReimburseTotal.AdvancePayment = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucReimburseTotal.ContractorId = ""
        Me.ucReimburseTotal.ContractorName = "Total"
        Me.ucReimburseTotal.ContractorWorks = ""
        Me.ucReimburseTotal.CumulativeReimbursement = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucReimburseTotal.DescriptionBold = True
        Me.ucReimburseTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucReimburseTotal.IsInPreviousStatement = False
        Me.ucReimburseTotal.IsReallyIssued = True
        Me.ucReimburseTotal.Location = New System.Drawing.Point(0, 0)
        Me.ucReimburseTotal.Name = "ucReimburseTotal"
        Me.ucReimburseTotal.Padding = New System.Windows.Forms.Padding(1)
        Me.ucReimburseTotal.PreviousReimbursement = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ucReimburseTotal.Size = New System.Drawing.Size(534, 56)
        Me.ucReimburseTotal.TabIndex = 0
        Me.ucReimburseTotal.TabStop = False
        Me.ucReimburseTotal.ThisReimbursement = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'UcMiniHeader1
        '
        Me.UcMiniHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.UcMiniHeader1.CertificateText = ""
        Me.UcMiniHeader1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcMiniHeader1.DraftPosition = New System.Drawing.Point(152, 152)
        Me.UcMiniHeader1.Heading = "Statement of Reimbursement"
        Me.UcMiniHeader1.HeadingBottom = "of advance payment"
        Me.UcMiniHeader1.HeadingBottomSize = New System.Drawing.Size(260, 16)
        Me.UcMiniHeader1.HeadingBottomVisible = True
        Me.UcMiniHeader1.HeadingTop = ""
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
        Me.UcMiniHeader1.Size = New System.Drawing.Size(534, 180)
        Me.UcMiniHeader1.TabIndex = 0
        Me.UcMiniHeader1.TabStop = False
        '
        'frmEditorReimburseJCT
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(544, 688)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorReimburseJCT"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.pnlOmitAdd.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents pnlOmitAdd As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDividerNetValuation As System.Windows.Forms.Label
    Friend WithEvents lblNetValuation As System.Windows.Forms.Label
    Friend WithEvents lblItemDescription As System.Windows.Forms.Label
    Friend WithEvents lblDivider1 As System.Windows.Forms.Label
    Friend WithEvents lblPrevious As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents UcMiniHeader1 As CAFgenEditor.ucMiniHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ucReimburseMain As SynoNia.ReimbursementItem
    Friend WithEvents lblSub As System.Windows.Forms.Label
    Friend WithEvents ucReimburseTotal As SynoNia.ReimbursementItem
    Public WithEvents pnlMain As System.Windows.Forms.Panel
End Class
