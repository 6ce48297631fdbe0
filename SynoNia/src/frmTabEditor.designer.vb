<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabEditor))
        Me.pnlTabButtonsOut = New System.Windows.Forms.Panel
        Me.pnlTabButtons = New System.Windows.Forms.Panel
        Me.pnlFillerOut = New System.Windows.Forms.Panel
        Me.pnlFiller = New System.Windows.Forms.Panel
        Me.UcTab_button4 = New ucTab_button
        Me.UcTab_button3 = New ucTab_button
        Me.UcTab_button2 = New ucTab_button
        Me.UcTab_button1 = New ucTab_button
        Me.pnlToolBar = New System.Windows.Forms.Panel
        Me.pnlTabPageBorder = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlTabPageMainOut = New System.Windows.Forms.Panel
        Me.pnlTabPageMain1 = New System.Windows.Forms.Panel
        Me.pnlTab4 = New System.Windows.Forms.Panel
        Me.pnlTab3 = New System.Windows.Forms.Panel
        Me.pnlTab2 = New System.Windows.Forms.Panel
        Me.pnlTab1 = New System.Windows.Forms.Panel
        Me.pnlTabPageTitle = New System.Windows.Forms.Panel
        Me.lblTopTitle = New System.Windows.Forms.Label
        Me.pnlTabButtonsOut.SuspendLayout()
        Me.pnlTabButtons.SuspendLayout()
        Me.pnlFillerOut.SuspendLayout()
        Me.pnlTabPageBorder.SuspendLayout()
        Me.pnlTabPageMainOut.SuspendLayout()
        Me.pnlTabPageMain1.SuspendLayout()
        Me.pnlTabPageTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTabButtonsOut
        '
        Me.pnlTabButtonsOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlTabButtonsOut.Controls.Add(Me.pnlTabButtons)
        Me.pnlTabButtonsOut.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTabButtonsOut.Location = New System.Drawing.Point(0, 29)
        Me.pnlTabButtonsOut.Name = "pnlTabButtonsOut"
        Me.pnlTabButtonsOut.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.pnlTabButtonsOut.Size = New System.Drawing.Size(656, 21)
        Me.pnlTabButtonsOut.TabIndex = 0
        '
        'pnlTabButtons
        '
        Me.pnlTabButtons.Controls.Add(Me.pnlFillerOut)
        Me.pnlTabButtons.Controls.Add(Me.UcTab_button4)
        Me.pnlTabButtons.Controls.Add(Me.UcTab_button3)
        Me.pnlTabButtons.Controls.Add(Me.UcTab_button2)
        Me.pnlTabButtons.Controls.Add(Me.UcTab_button1)
        Me.pnlTabButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTabButtons.Location = New System.Drawing.Point(0, 1)
        Me.pnlTabButtons.Name = "pnlTabButtons"
        Me.pnlTabButtons.Size = New System.Drawing.Size(656, 20)
        Me.pnlTabButtons.TabIndex = 0
        '
        'pnlFillerOut
        '
        Me.pnlFillerOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlFillerOut.Controls.Add(Me.pnlFiller)
        Me.pnlFillerOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFillerOut.Location = New System.Drawing.Point(164, 0)
        Me.pnlFillerOut.Name = "pnlFillerOut"
        Me.pnlFillerOut.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.pnlFillerOut.Size = New System.Drawing.Size(492, 20)
        Me.pnlFillerOut.TabIndex = 4
        '
        'pnlFiller
        '
        Me.pnlFiller.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlFiller.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFiller.Location = New System.Drawing.Point(0, 0)
        Me.pnlFiller.Name = "pnlFiller"
        Me.pnlFiller.Size = New System.Drawing.Size(492, 19)
        Me.pnlFiller.TabIndex = 0
        '
        'UcTab_button4
        '
        Me.UcTab_button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.UcTab_button4.buttonCaption = "Label1"
        Me.UcTab_button4.Dock = System.Windows.Forms.DockStyle.Left
        Me.UcTab_button4.Location = New System.Drawing.Point(123, 0)
        Me.UcTab_button4.Marked = False
        Me.UcTab_button4.Name = "UcTab_button4"
        Me.UcTab_button4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.UcTab_button4.Size = New System.Drawing.Size(41, 20)
        Me.UcTab_button4.TabIndex = 3
        Me.UcTab_button4.TabStop = False
        Me.UcTab_button4.toolTip = Nothing
        '
        'UcTab_button3
        '
        Me.UcTab_button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.UcTab_button3.buttonCaption = "Label1"
        Me.UcTab_button3.Dock = System.Windows.Forms.DockStyle.Left
        Me.UcTab_button3.Location = New System.Drawing.Point(82, 0)
        Me.UcTab_button3.Marked = False
        Me.UcTab_button3.Name = "UcTab_button3"
        Me.UcTab_button3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.UcTab_button3.Size = New System.Drawing.Size(41, 20)
        Me.UcTab_button3.TabIndex = 2
        Me.UcTab_button3.TabStop = False
        Me.UcTab_button3.toolTip = Nothing
        '
        'UcTab_button2
        '
        Me.UcTab_button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.UcTab_button2.buttonCaption = "Label1"
        Me.UcTab_button2.Dock = System.Windows.Forms.DockStyle.Left
        Me.UcTab_button2.Location = New System.Drawing.Point(41, 0)
        Me.UcTab_button2.Marked = False
        Me.UcTab_button2.Name = "UcTab_button2"
        Me.UcTab_button2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.UcTab_button2.Size = New System.Drawing.Size(41, 20)
        Me.UcTab_button2.TabIndex = 1
        Me.UcTab_button2.TabStop = False
        Me.UcTab_button2.toolTip = Nothing
        '
        'UcTab_button1
        '
        Me.UcTab_button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.UcTab_button1.buttonCaption = "Label1"
        Me.UcTab_button1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UcTab_button1.Location = New System.Drawing.Point(0, 0)
        Me.UcTab_button1.Marked = False
        Me.UcTab_button1.Name = "UcTab_button1"
        Me.UcTab_button1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.UcTab_button1.Size = New System.Drawing.Size(41, 20)
        Me.UcTab_button1.TabIndex = 0
        Me.UcTab_button1.TabStop = False
        Me.UcTab_button1.toolTip = Nothing
        '
        'pnlToolBar
        '
        Me.pnlToolBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlToolBar.Name = "pnlToolBar"
        Me.pnlToolBar.Size = New System.Drawing.Size(656, 29)
        Me.pnlToolBar.TabIndex = 1
        '
        'pnlTabPageBorder
        '
        Me.pnlTabPageBorder.BackColor = System.Drawing.Color.Gray
        Me.pnlTabPageBorder.Controls.Add(Me.Panel1)
        Me.pnlTabPageBorder.Controls.Add(Me.pnlTabPageMainOut)
        Me.pnlTabPageBorder.Controls.Add(Me.pnlTabPageTitle)
        Me.pnlTabPageBorder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTabPageBorder.Location = New System.Drawing.Point(0, 50)
        Me.pnlTabPageBorder.Name = "pnlTabPageBorder"
        Me.pnlTabPageBorder.Padding = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.pnlTabPageBorder.Size = New System.Drawing.Size(656, 388)
        Me.pnlTabPageBorder.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(1, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(4, 362)
        Me.Panel1.TabIndex = 2
        '
        'pnlTabPageMainOut
        '
        Me.pnlTabPageMainOut.AutoScroll = True
        Me.pnlTabPageMainOut.BackColor = System.Drawing.Color.White
        Me.pnlTabPageMainOut.Controls.Add(Me.pnlTabPageMain1)
        Me.pnlTabPageMainOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTabPageMainOut.Location = New System.Drawing.Point(1, 25)
        Me.pnlTabPageMainOut.Name = "pnlTabPageMainOut"
        Me.pnlTabPageMainOut.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlTabPageMainOut.Size = New System.Drawing.Size(654, 362)
        Me.pnlTabPageMainOut.TabIndex = 1
        '
        'pnlTabPageMain1
        '
        Me.pnlTabPageMain1.AutoScroll = True
        Me.pnlTabPageMain1.Controls.Add(Me.pnlTab4)
        Me.pnlTabPageMain1.Controls.Add(Me.pnlTab3)
        Me.pnlTabPageMain1.Controls.Add(Me.pnlTab2)
        Me.pnlTabPageMain1.Controls.Add(Me.pnlTab1)
        Me.pnlTabPageMain1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTabPageMain1.Location = New System.Drawing.Point(1, 1)
        Me.pnlTabPageMain1.Name = "pnlTabPageMain1"
        Me.pnlTabPageMain1.Padding = New System.Windows.Forms.Padding(4, 1, 0, 1)
        Me.pnlTabPageMain1.Size = New System.Drawing.Size(652, 360)
        Me.pnlTabPageMain1.TabIndex = 2
        '
        'pnlTab4
        '
        Me.pnlTab4.BackColor = System.Drawing.Color.White
        Me.pnlTab4.Location = New System.Drawing.Point(4, 1)
        Me.pnlTab4.Name = "pnlTab4"
        Me.pnlTab4.Size = New System.Drawing.Size(600, 300)
        Me.pnlTab4.TabIndex = 3
        Me.pnlTab4.Visible = False
        '
        'pnlTab3
        '
        Me.pnlTab3.BackColor = System.Drawing.Color.White
        Me.pnlTab3.Location = New System.Drawing.Point(4, 1)
        Me.pnlTab3.Name = "pnlTab3"
        Me.pnlTab3.Size = New System.Drawing.Size(600, 800)
        Me.pnlTab3.TabIndex = 2
        Me.pnlTab3.Visible = False
        '
        'pnlTab2
        '
        Me.pnlTab2.BackColor = System.Drawing.Color.White
        Me.pnlTab2.Location = New System.Drawing.Point(4, 1)
        Me.pnlTab2.Name = "pnlTab2"
        Me.pnlTab2.Size = New System.Drawing.Size(600, 319)
        Me.pnlTab2.TabIndex = 1
        Me.pnlTab2.Visible = False
        '
        'pnlTab1
        '
        Me.pnlTab1.BackColor = System.Drawing.Color.White
        Me.pnlTab1.Location = New System.Drawing.Point(4, 1)
        Me.pnlTab1.Name = "pnlTab1"
        Me.pnlTab1.Size = New System.Drawing.Size(600, 319)
        Me.pnlTab1.TabIndex = 0
        '
        'pnlTabPageTitle
        '
        Me.pnlTabPageTitle.BackColor = System.Drawing.Color.White
        Me.pnlTabPageTitle.Controls.Add(Me.lblTopTitle)
        Me.pnlTabPageTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTabPageTitle.Location = New System.Drawing.Point(1, 0)
        Me.pnlTabPageTitle.Name = "pnlTabPageTitle"
        Me.pnlTabPageTitle.Size = New System.Drawing.Size(654, 25)
        Me.pnlTabPageTitle.TabIndex = 0
        '
        'lblTopTitle
        '
        Me.lblTopTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTopTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTopTitle.Name = "lblTopTitle"
        Me.lblTopTitle.Size = New System.Drawing.Size(352, 16)
        Me.lblTopTitle.TabIndex = 0
        Me.lblTopTitle.Text = "Put your text here"
        '
        'frmTabEditor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 438)
        Me.Controls.Add(Me.pnlTabPageBorder)
        Me.Controls.Add(Me.pnlTabButtonsOut)
        Me.Controls.Add(Me.pnlToolBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTabEditor"
        Me.Text = "frmTabEditor"
        Me.pnlTabButtonsOut.ResumeLayout(False)
        Me.pnlTabButtons.ResumeLayout(False)
        Me.pnlFillerOut.ResumeLayout(False)
        Me.pnlTabPageBorder.ResumeLayout(False)
        Me.pnlTabPageMainOut.ResumeLayout(False)
        Me.pnlTabPageMain1.ResumeLayout(False)
        Me.pnlTabPageTitle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pnlToolBar As System.Windows.Forms.Panel
    Friend WithEvents pnlTabPageTitle As System.Windows.Forms.Panel
    Friend WithEvents pnlTabPageBorder As System.Windows.Forms.Panel
    Friend WithEvents pnlTabButtonsOut As System.Windows.Forms.Panel
    Friend WithEvents pnlTabButtons As System.Windows.Forms.Panel
    Friend WithEvents UcTab_button2 As ucTab_button
    Friend WithEvents pnlTabPageMainOut As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlFiller As System.Windows.Forms.Panel
    Friend WithEvents pnlFillerOut As System.Windows.Forms.Panel
    Friend WithEvents UcTab_button3 As ucTab_button
    Friend WithEvents UcTab_button1 As ucTab_button
    Friend WithEvents UcTab_button4 As ucTab_button
    Public WithEvents lblTopTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTabPageMain1 As System.Windows.Forms.Panel
    Public WithEvents pnlTab1 As System.Windows.Forms.Panel
    Public WithEvents pnlTab2 As System.Windows.Forms.Panel
    Public WithEvents pnlTab3 As System.Windows.Forms.Panel
    Public WithEvents pnlTab4 As System.Windows.Forms.Panel
End Class
