<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMiniHeader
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlTopCentre = New System.Windows.Forms.Panel()
        Me.lblWorksAdd = New System.Windows.Forms.Label()
        Me.lblWorks = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblIssuedByAdd = New System.Windows.Forms.Label()
        Me.lblIssuedBy = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnlTopRight = New System.Windows.Forms.Panel()
        Me.lblHeadingBottom = New System.Windows.Forms.Label()
        Me.txtIssueDate = New System.Windows.Forms.Label()
        Me.lblCertificateNumLabel = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.Label()
        Me.lblDraft = New System.Windows.Forms.Label()
        Me.lblHeadingTop = New System.Windows.Forms.Label()
        Me.lblIssueDate = New System.Windows.Forms.Label()
        Me.lblInstructionNo = New System.Windows.Forms.Label()
        Me.lblJobRef = New System.Windows.Forms.Label()
        Me.lblFormHeading = New System.Windows.Forms.Label()
        Me.pnlTopLeft = New System.Windows.Forms.Panel()
        Me.TextBox9 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.Label()
        Me.lblIssuerLabel = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        Me.pnlTopCentre.SuspendLayout()
        Me.pnlTopRight.SuspendLayout()
        Me.pnlTopLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.pnlTopCentre)
        Me.pnlTop.Controls.Add(Me.pnlTopRight)
        Me.pnlTop.Controls.Add(Me.pnlTopLeft)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(734, 256)
        Me.pnlTop.TabIndex = 1
        '
        'pnlTopCentre
        '
        Me.pnlTopCentre.Controls.Add(Me.lblWorksAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblWorks)
        Me.pnlTopCentre.Controls.Add(Me.Label5)
        Me.pnlTopCentre.Controls.Add(Me.lblIssuedByAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblIssuedBy)
        Me.pnlTopCentre.Controls.Add(Me.Label27)
        Me.pnlTopCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopCentre.Location = New System.Drawing.Point(114, 0)
        Me.pnlTopCentre.Name = "pnlTopCentre"
        Me.pnlTopCentre.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.pnlTopCentre.Size = New System.Drawing.Size(262, 256)
        Me.pnlTopCentre.TabIndex = 1
        '
        'lblWorksAdd
        '
        Me.lblWorksAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblWorksAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWorksAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorksAdd.ForeColor = System.Drawing.Color.Black
        Me.lblWorksAdd.Location = New System.Drawing.Point(0, 80)
        Me.lblWorksAdd.Name = "lblWorksAdd"
        Me.lblWorksAdd.Size = New System.Drawing.Size(260, 16)
        Me.lblWorksAdd.TabIndex = 83
        '
        'lblWorks
        '
        Me.lblWorks.BackColor = System.Drawing.Color.Transparent
        Me.lblWorks.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWorks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorks.ForeColor = System.Drawing.Color.Black
        Me.lblWorks.Location = New System.Drawing.Point(0, 64)
        Me.lblWorks.Name = "lblWorks"
        Me.lblWorks.Size = New System.Drawing.Size(260, 16)
        Me.lblWorks.TabIndex = 82
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(0, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(260, 16)
        Me.Label5.TabIndex = 78
        '
        'lblIssuedByAdd
        '
        Me.lblIssuedByAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuedByAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuedByAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuedByAdd.ForeColor = System.Drawing.Color.Black
        Me.lblIssuedByAdd.Location = New System.Drawing.Point(0, 32)
        Me.lblIssuedByAdd.Name = "lblIssuedByAdd"
        Me.lblIssuedByAdd.Size = New System.Drawing.Size(260, 16)
        Me.lblIssuedByAdd.TabIndex = 74
        '
        'lblIssuedBy
        '
        Me.lblIssuedBy.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuedBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuedBy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuedBy.ForeColor = System.Drawing.Color.Black
        Me.lblIssuedBy.Location = New System.Drawing.Point(0, 16)
        Me.lblIssuedBy.Name = "lblIssuedBy"
        Me.lblIssuedBy.Size = New System.Drawing.Size(260, 16)
        Me.lblIssuedBy.TabIndex = 73
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(260, 16)
        Me.Label27.TabIndex = 72
        '
        'pnlTopRight
        '
        Me.pnlTopRight.BackColor = System.Drawing.Color.Transparent
        Me.pnlTopRight.Controls.Add(Me.lblHeadingBottom)
        Me.pnlTopRight.Controls.Add(Me.txtIssueDate)
        Me.pnlTopRight.Controls.Add(Me.lblCertificateNumLabel)
        Me.pnlTopRight.Controls.Add(Me.TextBox6)
        Me.pnlTopRight.Controls.Add(Me.lblDraft)
        Me.pnlTopRight.Controls.Add(Me.lblHeadingTop)
        Me.pnlTopRight.Controls.Add(Me.lblIssueDate)
        Me.pnlTopRight.Controls.Add(Me.lblInstructionNo)
        Me.pnlTopRight.Controls.Add(Me.lblJobRef)
        Me.pnlTopRight.Controls.Add(Me.lblFormHeading)
        Me.pnlTopRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTopRight.Location = New System.Drawing.Point(376, 0)
        Me.pnlTopRight.Name = "pnlTopRight"
        Me.pnlTopRight.Size = New System.Drawing.Size(358, 256)
        Me.pnlTopRight.TabIndex = 2
        '
        'lblHeadingBottom
        '
        Me.lblHeadingBottom.BackColor = System.Drawing.Color.Transparent
        Me.lblHeadingBottom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadingBottom.ForeColor = System.Drawing.Color.Black
        Me.lblHeadingBottom.Location = New System.Drawing.Point(96, 71)
        Me.lblHeadingBottom.Name = "lblHeadingBottom"
        Me.lblHeadingBottom.Size = New System.Drawing.Size(228, 16)
        Me.lblHeadingBottom.TabIndex = 99
        Me.lblHeadingBottom.Text = "and of Nominated Sub-Contrators' Values"
        '
        'txtIssueDate
        '
        Me.txtIssueDate.BackColor = System.Drawing.Color.White
        Me.txtIssueDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueDate.ForeColor = System.Drawing.Color.Black
        Me.txtIssueDate.Location = New System.Drawing.Point(70, 136)
        Me.txtIssueDate.Name = "txtIssueDate"
        Me.txtIssueDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtIssueDate.Size = New System.Drawing.Size(88, 16)
        Me.txtIssueDate.TabIndex = 95
        Me.txtIssueDate.Text = ":Issue date"
        '
        'lblCertificateNumLabel
        '
        Me.lblCertificateNumLabel.BackColor = System.Drawing.Color.White
        Me.lblCertificateNumLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertificateNumLabel.ForeColor = System.Drawing.Color.Black
        Me.lblCertificateNumLabel.Location = New System.Drawing.Point(-5, 115)
        Me.lblCertificateNumLabel.Name = "lblCertificateNumLabel"
        Me.lblCertificateNumLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCertificateNumLabel.Size = New System.Drawing.Size(158, 16)
        Me.lblCertificateNumLabel.TabIndex = 94
        Me.lblCertificateNumLabel.Text = ":Relating to Certificate no"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.Black
        Me.TextBox6.Location = New System.Drawing.Point(70, 93)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox6.Size = New System.Drawing.Size(88, 16)
        Me.TextBox6.TabIndex = 93
        Me.TextBox6.Text = ":Job reference"
        '
        'lblDraft
        '
        Me.lblDraft.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold)
        Me.lblDraft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblDraft.Location = New System.Drawing.Point(166, 152)
        Me.lblDraft.Name = "lblDraft"
        Me.lblDraft.Size = New System.Drawing.Size(136, 24)
        Me.lblDraft.TabIndex = 75
        Me.lblDraft.Text = "DRAFT COPY"
        Me.lblDraft.Visible = False
        '
        'lblHeadingTop
        '
        Me.lblHeadingTop.BackColor = System.Drawing.Color.Transparent
        Me.lblHeadingTop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadingTop.ForeColor = System.Drawing.Color.Black
        Me.lblHeadingTop.Location = New System.Drawing.Point(96, 2)
        Me.lblHeadingTop.Name = "lblHeadingTop"
        Me.lblHeadingTop.Size = New System.Drawing.Size(262, 24)
        Me.lblHeadingTop.TabIndex = 69
        Me.lblHeadingTop.Text = "Certificate of"
        '
        'lblIssueDate
        '
        Me.lblIssueDate.BackColor = System.Drawing.Color.Transparent
        Me.lblIssueDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueDate.ForeColor = System.Drawing.Color.Black
        Me.lblIssueDate.Location = New System.Drawing.Point(166, 136)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.lblIssueDate.Size = New System.Drawing.Size(120, 16)
        Me.lblIssueDate.TabIndex = 65
        '
        'lblInstructionNo
        '
        Me.lblInstructionNo.BackColor = System.Drawing.Color.Transparent
        Me.lblInstructionNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructionNo.ForeColor = System.Drawing.Color.Black
        Me.lblInstructionNo.Location = New System.Drawing.Point(166, 115)
        Me.lblInstructionNo.Name = "lblInstructionNo"
        Me.lblInstructionNo.Size = New System.Drawing.Size(120, 16)
        Me.lblInstructionNo.TabIndex = 64
        '
        'lblJobRef
        '
        Me.lblJobRef.BackColor = System.Drawing.Color.Transparent
        Me.lblJobRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobRef.ForeColor = System.Drawing.Color.Black
        Me.lblJobRef.Location = New System.Drawing.Point(166, 93)
        Me.lblJobRef.Name = "lblJobRef"
        Me.lblJobRef.Size = New System.Drawing.Size(120, 16)
        Me.lblJobRef.TabIndex = 63
        '
        'lblFormHeading
        '
        Me.lblFormHeading.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold)
        Me.lblFormHeading.ForeColor = System.Drawing.Color.Black
        Me.lblFormHeading.Location = New System.Drawing.Point(95, 26)
        Me.lblFormHeading.Name = "lblFormHeading"
        Me.lblFormHeading.Size = New System.Drawing.Size(260, 45)
        Me.lblFormHeading.TabIndex = 59
        Me.lblFormHeading.Text = "Statement of Retention"
        '
        'pnlTopLeft
        '
        Me.pnlTopLeft.Controls.Add(Me.TextBox9)
        Me.pnlTopLeft.Controls.Add(Me.TextBox8)
        Me.pnlTopLeft.Controls.Add(Me.Label3)
        Me.pnlTopLeft.Controls.Add(Me.TextBox11)
        Me.pnlTopLeft.Controls.Add(Me.lblIssuerLabel)
        Me.pnlTopLeft.Controls.Add(Me.Label26)
        Me.pnlTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopLeft.Name = "pnlTopLeft"
        Me.pnlTopLeft.Size = New System.Drawing.Size(114, 256)
        Me.pnlTopLeft.TabIndex = 0
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.Black
        Me.TextBox9.Location = New System.Drawing.Point(0, 80)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox9.Size = New System.Drawing.Size(114, 16)
        Me.TextBox9.TabIndex = 109
        Me.TextBox9.Text = ":situated at"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Location = New System.Drawing.Point(0, 64)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox8.Size = New System.Drawing.Size(114, 16)
        Me.TextBox8.TabIndex = 108
        Me.TextBox8.Text = ":Works"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(0, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 16)
        Me.Label3.TabIndex = 101
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        Me.TextBox11.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.Black
        Me.TextBox11.Location = New System.Drawing.Point(0, 32)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox11.Size = New System.Drawing.Size(114, 16)
        Me.TextBox11.TabIndex = 100
        Me.TextBox11.Text = ":address"
        '
        'lblIssuerLabel
        '
        Me.lblIssuerLabel.BackColor = System.Drawing.Color.White
        Me.lblIssuerLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuerLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuerLabel.ForeColor = System.Drawing.Color.Black
        Me.lblIssuerLabel.Location = New System.Drawing.Point(0, 16)
        Me.lblIssuerLabel.Name = "lblIssuerLabel"
        Me.lblIssuerLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIssuerLabel.Size = New System.Drawing.Size(114, 16)
        Me.lblIssuerLabel.TabIndex = 91
        Me.lblIssuerLabel.Text = ":Issued by"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(114, 16)
        Me.Label26.TabIndex = 77
        '
        'ucMiniHeader
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucMiniHeader"
        Me.Size = New System.Drawing.Size(734, 176)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTopCentre.ResumeLayout(False)
        Me.pnlTopRight.ResumeLayout(False)
        Me.pnlTopLeft.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlTopCentre As System.Windows.Forms.Panel
    Friend WithEvents lblWorksAdd As System.Windows.Forms.Label
    Friend WithEvents lblWorks As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblIssuedByAdd As System.Windows.Forms.Label
    Friend WithEvents lblIssuedBy As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pnlTopRight As System.Windows.Forms.Panel
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    Friend WithEvents lblJobRef As System.Windows.Forms.Label
    Friend WithEvents lblFormHeading As System.Windows.Forms.Label
    Friend WithEvents pnlTopLeft As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblInstructionNo As System.Windows.Forms.Label
    Friend WithEvents lblDraft As System.Windows.Forms.Label
    Friend WithEvents lblHeadingTop As System.Windows.Forms.Label
    Friend WithEvents lblIssuerLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.Label
    Friend WithEvents lblCertificateNumLabel As System.Windows.Forms.Label
    Friend WithEvents txtIssueDate As System.Windows.Forms.Label
    Friend WithEvents lblHeadingBottom As System.Windows.Forms.Label
End Class
