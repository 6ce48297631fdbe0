Partial Class ucPartialPossession16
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
    Friend WithEvents lblClauseLine2 As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents rtfPartOfWorks As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlPartOfWorks As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbPossessionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlIFC As System.Windows.Forms.Panel
    Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPartialPossession16))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblClauseLine2 = New System.Windows.Forms.Label()
        Me.lblClauseLine1 = New System.Windows.Forms.Label()
        Me.pnlPartOfWorks = New System.Windows.Forms.Panel()
        Me.rtfPartOfWorks = New System.Windows.Forms.RichTextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbPossessionDate = New System.Windows.Forms.DateTimePicker()
        Me.pnlIFC = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlPartOfWorks.SuspendLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIFC.SuspendLayout()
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
        Me.lblClauseLine2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2.Location = New System.Drawing.Point(56, 40)
        Me.lblClauseLine2.Name = "lblClauseLine2"
        Me.lblClauseLine2.Size = New System.Drawing.Size(273, 15)
        Me.lblClauseLine2.TabIndex = 162
        Me.lblClauseLine2.Text = "I/we hereby state that a part of the Works, namely"
        '
        'lblClauseLine1
        '
        Me.lblClauseLine1.AutoSize = True
        Me.lblClauseLine1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine1.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine1.Location = New System.Drawing.Point(56, 16)
        Me.lblClauseLine1.Name = "lblClauseLine1"
        Me.lblClauseLine1.Size = New System.Drawing.Size(445, 15)
        Me.lblClauseLine1.TabIndex = 161
        Me.lblClauseLine1.Text = "Under the terms of the  SBC/SCOT   Building Contract dated 29 September 2000"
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
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(56, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(392, 16)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "was taken into possession by the Employer"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(56, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 163
        Me.Label3.Text = "on"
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
        'pnlIFC
        '
        Me.pnlIFC.BackColor = System.Drawing.Color.White
        Me.pnlIFC.Controls.Add(Me.cbPossessionDate)
        Me.pnlIFC.Controls.Add(Me.Label3)
        Me.pnlIFC.Controls.Add(Me.Label11)
        Me.pnlIFC.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIFC.Location = New System.Drawing.Point(0, 136)
        Me.pnlIFC.Name = "pnlIFC"
        Me.pnlIFC.Size = New System.Drawing.Size(520, 136)
        Me.pnlIFC.TabIndex = 2
        '
        'ucPartialPossession16
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.AxSpellicanCtrl1)
        Me.Controls.Add(Me.pnlIFC)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucPartialPossession16"
        Me.Size = New System.Drawing.Size(520, 264)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlPartOfWorks.ResumeLayout(False)
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIFC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
