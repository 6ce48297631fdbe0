Partial Class ucPartialPossession
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlIFC As System.Windows.Forms.Panel
    Friend WithEvents lblClauseLine2 As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents txtDefectsLiabilityDate As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rtfPartOfWorks As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlPartOfWorks As System.Windows.Forms.Panel
    Friend WithEvents cbPossessionDate As System.Windows.Forms.DateTimePicker
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPartialPossession))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.lblClauseLine2 = New System.Windows.Forms.Label
        Me.lblClauseLine1 = New System.Windows.Forms.Label
        Me.pnlPartOfWorks = New System.Windows.Forms.Panel
        Me.rtfPartOfWorks = New System.Windows.Forms.RichTextBox
        Me.pnlIFC = New System.Windows.Forms.Panel
        Me.cbPossessionDate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDefectsLiabilityDate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl
        Me.pnlTop.SuspendLayout()
        Me.pnlPartOfWorks.SuspendLayout()
        Me.pnlIFC.SuspendLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.lblClauseLine2)
        Me.pnlTop.Controls.Add(Me.lblClauseLine1)
        Me.pnlTop.Controls.Add(Me.pnlPartOfWorks)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(520, 136)
        Me.pnlTop.TabIndex = 0
        '
        'lblClauseLine2
        '
        Me.lblClauseLine2.AutoSize = True
        Me.lblClauseLine2.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblClauseLine2.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2.Location = New System.Drawing.Point(56, 40)
        Me.lblClauseLine2.Name = "lblClauseLine2"
        Me.lblClauseLine2.Size = New System.Drawing.Size(294, 16)
        Me.lblClauseLine2.TabIndex = 162
        Me.lblClauseLine2.Text = "I/we hereby state that a part of the Works, namely"
        '
        'lblClauseLine1
        '
        Me.lblClauseLine1.AutoSize = True
        Me.lblClauseLine1.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblClauseLine1.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine1.Location = New System.Drawing.Point(56, 16)
        Me.lblClauseLine1.Name = "lblClauseLine1"
        Me.lblClauseLine1.Size = New System.Drawing.Size(300, 16)
        Me.lblClauseLine1.TabIndex = 161
        Me.lblClauseLine1.Text = "Underclause 17.1 of the above-mentioned Contract,"
        '
        'pnlPartOfWorks
        '
        Me.pnlPartOfWorks.BackColor = System.Drawing.Color.Black
        Me.pnlPartOfWorks.Controls.Add(Me.rtfPartOfWorks)
        Me.pnlPartOfWorks.Location = New System.Drawing.Point(56, 64)
        Me.pnlPartOfWorks.Name = "pnlPartOfWorks"
        Me.pnlPartOfWorks.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlPartOfWorks.Size = New System.Drawing.Size(400, 64)
        Me.pnlPartOfWorks.TabIndex = 161
        '
        'rtfPartOfWorks
        '
        Me.rtfPartOfWorks.BackColor = System.Drawing.Color.White
        Me.rtfPartOfWorks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfPartOfWorks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfPartOfWorks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfPartOfWorks.Location = New System.Drawing.Point(1, 1)
        Me.rtfPartOfWorks.Name = "rtfPartOfWorks"
        Me.rtfPartOfWorks.Size = New System.Drawing.Size(398, 62)
        Me.rtfPartOfWorks.TabIndex = 2
        Me.rtfPartOfWorks.Text = ""
        '
        'pnlIFC
        '
        Me.pnlIFC.BackColor = System.Drawing.Color.White
        Me.pnlIFC.Controls.Add(Me.cbPossessionDate)
        Me.pnlIFC.Controls.Add(Me.Label3)
        Me.pnlIFC.Controls.Add(Me.txtDefectsLiabilityDate)
        Me.pnlIFC.Controls.Add(Me.Label2)
        Me.pnlIFC.Controls.Add(Me.Label1)
        Me.pnlIFC.Controls.Add(Me.Label11)
        Me.pnlIFC.Controls.Add(Me.lblLine)
        Me.pnlIFC.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIFC.Location = New System.Drawing.Point(0, 136)
        Me.pnlIFC.Name = "pnlIFC"
        Me.pnlIFC.Size = New System.Drawing.Size(520, 136)
        Me.pnlIFC.TabIndex = 2
        '
        'cbPossessionDate
        '
        Me.cbPossessionDate.CustomFormat = " "
        Me.cbPossessionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cbPossessionDate.Location = New System.Drawing.Point(81, 33)
        Me.cbPossessionDate.Name = "cbPossessionDate"
        Me.cbPossessionDate.Size = New System.Drawing.Size(144, 20)
        Me.cbPossessionDate.TabIndex = 164
        Me.cbPossessionDate.Value = New Date(2009, 8, 11, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(56, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 163
        Me.Label3.Text = "on"
        '
        'txtDefectsLiabilityDate
        '
        Me.txtDefectsLiabilityDate.BackColor = System.Drawing.Color.White
        Me.txtDefectsLiabilityDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDefectsLiabilityDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefectsLiabilityDate.Location = New System.Drawing.Point(82, 96)
        Me.txtDefectsLiabilityDate.Name = "txtDefectsLiabilityDate"
        Me.txtDefectsLiabilityDate.ReadOnly = True
        Me.txtDefectsLiabilityDate.Size = New System.Drawing.Size(136, 14)
        Me.txtDefectsLiabilityDate.TabIndex = 159
        Me.txtDefectsLiabilityDate.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(56, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 162
        Me.Label2.Text = "on"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(56, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(424, 32)
        Me.Label1.TabIndex = 161
        Me.Label1.Text = "The Defects Liability Period for this part of the Works will therefore end"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(56, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(392, 16)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "was taken into possession by the Employer"
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Black
        Me.lblLine.Location = New System.Drawing.Point(80, 112)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(136, 1)
        Me.lblLine.TabIndex = 160
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'AxSpellicanCtrl1
        '
        Me.AxSpellicanCtrl1.Enabled = True
        Me.AxSpellicanCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.AxSpellicanCtrl1.Name = "AxSpellicanCtrl1"
        Me.AxSpellicanCtrl1.OcxState = CType(resources.GetObject("AxSpellicanCtrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSpellicanCtrl1.Size = New System.Drawing.Size(32, 32)
        Me.AxSpellicanCtrl1.TabIndex = 3
        '
        'ucPartialPossession
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.AxSpellicanCtrl1)
        Me.Controls.Add(Me.pnlIFC)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucPartialPossession"
        Me.Size = New System.Drawing.Size(520, 264)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlPartOfWorks.ResumeLayout(False)
        Me.pnlIFC.ResumeLayout(False)
        Me.pnlIFC.PerformLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl
End Class
