<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFailureToCompBody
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFailureToCompBody))
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlSupPart = New System.Windows.Forms.Panel()
        Me.rtfWorksPart = New System.Windows.Forms.RichTextBox()
        Me.rdbPartOfWorks = New System.Windows.Forms.RadioButton()
        Me.rdbSubContractWorks = New System.Windows.Forms.RadioButton()
        Me.txtPartLine = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.Label()
        Me.txtWorksLine = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.textbox5 = New System.Windows.Forms.Label()
        Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl()
        Me.pnlLeft.SuspendLayout()
        Me.pnlSupPart.SuspendLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.White
        Me.pnlLeft.Controls.Add(Me.pnlSupPart)
        Me.pnlLeft.Controls.Add(Me.rdbPartOfWorks)
        Me.pnlLeft.Controls.Add(Me.rdbSubContractWorks)
        Me.pnlLeft.Controls.Add(Me.txtPartLine)
        Me.pnlLeft.Controls.Add(Me.TextBox4)
        Me.pnlLeft.Controls.Add(Me.TextBox1)
        Me.pnlLeft.Controls.Add(Me.TextBox6)
        Me.pnlLeft.Controls.Add(Me.txtWorksLine)
        Me.pnlLeft.Controls.Add(Me.TextBox3)
        Me.pnlLeft.Controls.Add(Me.TextBox2)
        Me.pnlLeft.Controls.Add(Me.textbox5)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(520, 280)
        Me.pnlLeft.TabIndex = 0
        '
        'pnlSupPart
        '
        Me.pnlSupPart.Controls.Add(Me.rtfWorksPart)
        Me.pnlSupPart.Location = New System.Drawing.Point(48, 160)
        Me.pnlSupPart.Name = "pnlSupPart"
        Me.pnlSupPart.Size = New System.Drawing.Size(392, 40)
        Me.pnlSupPart.TabIndex = 150
        '
        'rtfWorksPart
        '
        Me.rtfWorksPart.BackColor = System.Drawing.Color.White
        Me.rtfWorksPart.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfWorksPart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfWorksPart.ForeColor = System.Drawing.Color.Black
        Me.rtfWorksPart.Location = New System.Drawing.Point(0, 0)
        Me.rtfWorksPart.Name = "rtfWorksPart"
        Me.rtfWorksPart.Size = New System.Drawing.Size(392, 40)
        Me.rtfWorksPart.TabIndex = 3
        Me.rtfWorksPart.Text = ""
        '
        'rdbPartOfWorks
        '
        Me.rdbPartOfWorks.Checked = True
        Me.rdbPartOfWorks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbPartOfWorks.Location = New System.Drawing.Point(24, 128)
        Me.rdbPartOfWorks.Name = "rdbPartOfWorks"
        Me.rdbPartOfWorks.Size = New System.Drawing.Size(16, 24)
        Me.rdbPartOfWorks.TabIndex = 2
        Me.rdbPartOfWorks.TabStop = True
        '
        'rdbSubContractWorks
        '
        Me.rdbSubContractWorks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbSubContractWorks.Location = New System.Drawing.Point(24, 104)
        Me.rdbSubContractWorks.Name = "rdbSubContractWorks"
        Me.rdbSubContractWorks.Size = New System.Drawing.Size(16, 24)
        Me.rdbSubContractWorks.TabIndex = 1
        Me.rdbSubContractWorks.TabStop = True
        '
        'txtPartLine
        '
        Me.txtPartLine.BackColor = System.Drawing.Color.White
        Me.txtPartLine.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartLine.ForeColor = System.Drawing.Color.Black
        Me.txtPartLine.Location = New System.Drawing.Point(48, 131)
        Me.txtPartLine.Name = "txtPartLine"
        Me.txtPartLine.Size = New System.Drawing.Size(256, 16)
        Me.txtPartLine.TabIndex = 148
        Me.txtPartLine.Text = "part of the Sub Contract Works, namely"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(48, 248)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(136, 16)
        Me.TextBox4.TabIndex = 146
        Me.TextBox4.Text = "Contract Administrator."
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(48, 232)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(376, 16)
        Me.TextBox1.TabIndex = 145
        Me.TextBox1.Text = "granted by the Contractor with the written consent of the Architect/"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.Black
        Me.TextBox6.Location = New System.Drawing.Point(48, 216)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(424, 16)
        Me.TextBox6.TabIndex = 24
        Me.TextBox6.Text = "within the period specified in the Sub-Contract or within any extended time"
        '
        'txtWorksLine
        '
        Me.txtWorksLine.BackColor = System.Drawing.Color.White
        Me.txtWorksLine.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksLine.ForeColor = System.Drawing.Color.Black
        Me.txtWorksLine.Location = New System.Drawing.Point(48, 107)
        Me.txtWorksLine.Name = "txtWorksLine"
        Me.txtWorksLine.Size = New System.Drawing.Size(184, 16)
        Me.txtWorksLine.TabIndex = 12
        Me.txtWorksLine.Text = "the Sub-Contract Works"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(48, 72)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(176, 16)
        Me.TextBox3.TabIndex = 8
        Me.TextBox3.Text = "has failed to complete"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(48, 56)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(424, 16)
        Me.TextBox2.TabIndex = 7
        Me.TextBox2.Text = "I/we hereby certify that the Nominated Sub-Contractor referred to above"
        '
        'textbox5
        '
        Me.textbox5.BackColor = System.Drawing.Color.White
        Me.textbox5.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox5.ForeColor = System.Drawing.Color.Black
        Me.textbox5.Location = New System.Drawing.Point(48, 16)
        Me.textbox5.Name = "textbox5"
        Me.textbox5.Size = New System.Drawing.Size(376, 16)
        Me.textbox5.TabIndex = 4
        Me.textbox5.Text = "Under clause 35.15 of the above-mentioned Main Contract,"
        '
        'AxSpellicanCtrl1
        '
        Me.AxSpellicanCtrl1.Enabled = True
        Me.AxSpellicanCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.AxSpellicanCtrl1.Name = "AxSpellicanCtrl1"
        Me.AxSpellicanCtrl1.OcxState = CType(resources.GetObject("AxSpellicanCtrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSpellicanCtrl1.Size = New System.Drawing.Size(32, 32)
        Me.AxSpellicanCtrl1.TabIndex = 1
        Me.AxSpellicanCtrl1.Visible = False
        '
        'ucFailureToCompBody
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.AxSpellicanCtrl1)
        Me.Controls.Add(Me.pnlLeft)
        Me.Name = "ucFailureToCompBody"
        Me.Size = New System.Drawing.Size(520, 280)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlSupPart.ResumeLayout(False)
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.Label
    Friend WithEvents textbox5 As System.Windows.Forms.Label
    Friend WithEvents txtWorksLine As System.Windows.Forms.Label
    Friend WithEvents txtPartLine As System.Windows.Forms.Label
    Friend WithEvents rdbSubContractWorks As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPartOfWorks As System.Windows.Forms.RadioButton
    Friend WithEvents rtfWorksPart As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlSupPart As System.Windows.Forms.Panel
    Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl
End Class
