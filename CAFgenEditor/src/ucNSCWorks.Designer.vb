<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNSCWorks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNSCWorks))
        Me.pnlTopLeft = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlTopRight = New System.Windows.Forms.Panel()
        Me.dpValuationDate = New System.Windows.Forms.LinkLabel()
        Me.txtFldValuationDate = New System.Windows.Forms.TextBox()
        Me.txtValuationDate = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.txtIssueDate = New System.Windows.Forms.TextBox()
        Me.lblDraft = New System.Windows.Forms.Label()
        Me.lblFinalDate = New System.Windows.Forms.Label()
        Me.lblIssueDate = New System.Windows.Forms.Label()
        Me.pnlTopCentre = New System.Windows.Forms.Panel()
        Me.lblFldNSCWorks = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlTopLeft.SuspendLayout()
        Me.pnlTopRight.SuspendLayout()
        Me.pnlTopCentre.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTopLeft
        '
        Me.pnlTopLeft.Controls.Add(Me.Label2)
        Me.pnlTopLeft.Controls.Add(Me.Label3)
        Me.pnlTopLeft.Controls.Add(Me.Label4)
        Me.pnlTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopLeft.Name = "pnlTopLeft"
        Me.pnlTopLeft.Size = New System.Drawing.Size(96, 48)
        Me.pnlTopLeft.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = ":Works"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = " Sub-Contract"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = " Nominated"
        '
        'pnlTopRight
        '
        Me.pnlTopRight.BackColor = System.Drawing.Color.Transparent
        Me.pnlTopRight.Controls.Add(Me.dpValuationDate)
        Me.pnlTopRight.Controls.Add(Me.txtFldValuationDate)
        Me.pnlTopRight.Controls.Add(Me.txtValuationDate)
        Me.pnlTopRight.Controls.Add(Me.TextBox14)
        Me.pnlTopRight.Controls.Add(Me.txtIssueDate)
        Me.pnlTopRight.Controls.Add(Me.lblDraft)
        Me.pnlTopRight.Controls.Add(Me.lblFinalDate)
        Me.pnlTopRight.Controls.Add(Me.lblIssueDate)
        Me.pnlTopRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTopRight.Location = New System.Drawing.Point(256, 0)
        Me.pnlTopRight.Name = "pnlTopRight"
        Me.pnlTopRight.Size = New System.Drawing.Size(264, 48)
        Me.pnlTopRight.TabIndex = 70
        '
        'dpValuationDate
        '
        Me.dpValuationDate.ActiveLinkColor = System.Drawing.Color.Transparent
        Me.dpValuationDate.ForeColor = System.Drawing.Color.Transparent
        Me.dpValuationDate.Image = CType(resources.GetObject("dpValuationDate.Image"), System.Drawing.Image)
        Me.dpValuationDate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.dpValuationDate.LinkColor = System.Drawing.Color.Transparent
        Me.dpValuationDate.Location = New System.Drawing.Point(240, 208)
        Me.dpValuationDate.Name = "dpValuationDate"
        Me.dpValuationDate.Size = New System.Drawing.Size(24, 16)
        Me.dpValuationDate.TabIndex = 101
        Me.dpValuationDate.TabStop = True
        Me.dpValuationDate.Text = "date"
        Me.dpValuationDate.Visible = False
        '
        'txtFldValuationDate
        '
        Me.txtFldValuationDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFldValuationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldValuationDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFldValuationDate.ForeColor = System.Drawing.Color.Black
        Me.txtFldValuationDate.Location = New System.Drawing.Point(128, 208)
        Me.txtFldValuationDate.Name = "txtFldValuationDate"
        Me.txtFldValuationDate.ReadOnly = True
        Me.txtFldValuationDate.Size = New System.Drawing.Size(112, 21)
        Me.txtFldValuationDate.TabIndex = 100
        Me.txtFldValuationDate.TabStop = False
        Me.txtFldValuationDate.Text = "23 September 2004"
        Me.txtFldValuationDate.Visible = False
        '
        'txtValuationDate
        '
        Me.txtValuationDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtValuationDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtValuationDate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValuationDate.ForeColor = System.Drawing.Color.Black
        Me.txtValuationDate.Location = New System.Drawing.Point(0, 208)
        Me.txtValuationDate.Name = "txtValuationDate"
        Me.txtValuationDate.ReadOnly = True
        Me.txtValuationDate.Size = New System.Drawing.Size(120, 16)
        Me.txtValuationDate.TabIndex = 98
        Me.txtValuationDate.TabStop = False
        Me.txtValuationDate.Text = "Valuation date:"
        Me.txtValuationDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValuationDate.Visible = False
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox14.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox14.ForeColor = System.Drawing.Color.Black
        Me.TextBox14.Location = New System.Drawing.Point(0, 184)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(120, 16)
        Me.TextBox14.TabIndex = 96
        Me.TextBox14.TabStop = False
        Me.TextBox14.Text = "Final date of payment:"
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIssueDate
        '
        Me.txtIssueDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIssueDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIssueDate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueDate.ForeColor = System.Drawing.Color.Black
        Me.txtIssueDate.Location = New System.Drawing.Point(32, 160)
        Me.txtIssueDate.Name = "txtIssueDate"
        Me.txtIssueDate.ReadOnly = True
        Me.txtIssueDate.Size = New System.Drawing.Size(88, 16)
        Me.txtIssueDate.TabIndex = 95
        Me.txtIssueDate.TabStop = False
        Me.txtIssueDate.Text = "Issue date:"
        Me.txtIssueDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDraft
        '
        Me.lblDraft.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold)
        Me.lblDraft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblDraft.Location = New System.Drawing.Point(128, 24)
        Me.lblDraft.Name = "lblDraft"
        Me.lblDraft.Size = New System.Drawing.Size(136, 24)
        Me.lblDraft.TabIndex = 75
        Me.lblDraft.Text = "DRAFT COPY"
        Me.lblDraft.Visible = False
        '
        'lblFinalDate
        '
        Me.lblFinalDate.BackColor = System.Drawing.Color.Transparent
        Me.lblFinalDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinalDate.ForeColor = System.Drawing.Color.Black
        Me.lblFinalDate.Location = New System.Drawing.Point(128, 184)
        Me.lblFinalDate.Name = "lblFinalDate"
        Me.lblFinalDate.Size = New System.Drawing.Size(120, 16)
        Me.lblFinalDate.TabIndex = 73
        '
        'lblIssueDate
        '
        Me.lblIssueDate.BackColor = System.Drawing.Color.Transparent
        Me.lblIssueDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueDate.ForeColor = System.Drawing.Color.Black
        Me.lblIssueDate.Location = New System.Drawing.Point(128, 160)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.lblIssueDate.Size = New System.Drawing.Size(120, 16)
        Me.lblIssueDate.TabIndex = 65
        '
        'pnlTopCentre
        '
        Me.pnlTopCentre.Controls.Add(Me.lblFldNSCWorks)
        Me.pnlTopCentre.Controls.Add(Me.Label21)
        Me.pnlTopCentre.Controls.Add(Me.Label1)
        Me.pnlTopCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopCentre.Location = New System.Drawing.Point(96, 0)
        Me.pnlTopCentre.Name = "pnlTopCentre"
        Me.pnlTopCentre.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.pnlTopCentre.Size = New System.Drawing.Size(160, 48)
        Me.pnlTopCentre.TabIndex = 71
        '
        'lblFldNSCWorks
        '
        Me.lblFldNSCWorks.BackColor = System.Drawing.Color.Transparent
        Me.lblFldNSCWorks.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFldNSCWorks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFldNSCWorks.ForeColor = System.Drawing.Color.Black
        Me.lblFldNSCWorks.Location = New System.Drawing.Point(0, 32)
        Me.lblFldNSCWorks.Name = "lblFldNSCWorks"
        Me.lblFldNSCWorks.Size = New System.Drawing.Size(158, 16)
        Me.lblFldNSCWorks.TabIndex = 124
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(0, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(158, 16)
        Me.Label21.TabIndex = 123
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 16)
        Me.Label1.TabIndex = 121
        '
        'ucNSCWorks
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlTopCentre)
        Me.Controls.Add(Me.pnlTopRight)
        Me.Controls.Add(Me.pnlTopLeft)
        Me.Name = "ucNSCWorks"
        Me.Size = New System.Drawing.Size(520, 48)
        Me.pnlTopLeft.ResumeLayout(False)
        Me.pnlTopRight.ResumeLayout(False)
        Me.pnlTopRight.PerformLayout()
        Me.pnlTopCentre.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTopLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlTopRight As System.Windows.Forms.Panel
    Friend WithEvents dpValuationDate As System.Windows.Forms.LinkLabel
    Friend WithEvents txtFldValuationDate As System.Windows.Forms.TextBox
    Friend WithEvents txtValuationDate As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents txtIssueDate As System.Windows.Forms.TextBox
    Friend WithEvents lblDraft As System.Windows.Forms.Label
    Friend WithEvents lblFinalDate As System.Windows.Forms.Label
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    Friend WithEvents pnlTopCentre As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblFldNSCWorks As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
