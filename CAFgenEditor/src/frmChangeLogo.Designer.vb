<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeLogo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChangeLogo))
        Me.lbltext = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.rdbLogoNoDisplay = New System.Windows.Forms.RadioButton()
        Me.rdbLogoDisplay = New System.Windows.Forms.RadioButton()
        Me.rdbLogoCustom = New System.Windows.Forms.RadioButton()
        Me.txtFileLocation = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.ofdLogoLocation = New System.Windows.Forms.OpenFileDialog()
        Me.picCrest = New System.Windows.Forms.PictureBox()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.picCrest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbltext
        '
        Me.lbltext.AutoSize = True
        Me.lbltext.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltext.Location = New System.Drawing.Point(12, 10)
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Size = New System.Drawing.Size(310, 16)
        Me.lbltext.TabIndex = 0
        Me.lbltext.Text = "Do you wish to show a logo on the forms in this job?"
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.ImageLocation = ""
        Me.picLogo.Location = New System.Drawing.Point(15, 48)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(50, 50)
        Me.picLogo.TabIndex = 17
        Me.picLogo.TabStop = False
        '
        'rdbLogoNoDisplay
        '
        Me.rdbLogoNoDisplay.AutoSize = True
        Me.rdbLogoNoDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLogoNoDisplay.Location = New System.Drawing.Point(119, 53)
        Me.rdbLogoNoDisplay.Name = "rdbLogoNoDisplay"
        Me.rdbLogoNoDisplay.Size = New System.Drawing.Size(61, 18)
        Me.rdbLogoNoDisplay.TabIndex = 18
        Me.rdbLogoNoDisplay.Text = "No logo"
        Me.rdbLogoNoDisplay.UseVisualStyleBackColor = True
        '
        'rdbLogoDisplay
        '
        Me.rdbLogoDisplay.AutoSize = True
        Me.rdbLogoDisplay.Checked = True
        Me.rdbLogoDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLogoDisplay.Location = New System.Drawing.Point(119, 76)
        Me.rdbLogoDisplay.Name = "rdbLogoDisplay"
        Me.rdbLogoDisplay.Size = New System.Drawing.Size(76, 18)
        Me.rdbLogoDisplay.TabIndex = 19
        Me.rdbLogoDisplay.TabStop = True
        Me.rdbLogoDisplay.Text = "BRIROVIO crest"
        Me.rdbLogoDisplay.UseVisualStyleBackColor = True
        '
        'rdbLogoCustom
        '
        Me.rdbLogoCustom.AutoSize = True
        Me.rdbLogoCustom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLogoCustom.Location = New System.Drawing.Point(119, 99)
        Me.rdbLogoCustom.Name = "rdbLogoCustom"
        Me.rdbLogoCustom.Size = New System.Drawing.Size(84, 18)
        Me.rdbLogoCustom.TabIndex = 20
        Me.rdbLogoCustom.Text = "Custom logo"
        Me.rdbLogoCustom.UseVisualStyleBackColor = True
        '
        'txtFileLocation
        '
        Me.txtFileLocation.Enabled = False
        Me.txtFileLocation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileLocation.Location = New System.Drawing.Point(136, 122)
        Me.txtFileLocation.Name = "txtFileLocation"
        Me.txtFileLocation.Size = New System.Drawing.Size(309, 20)
        Me.txtFileLocation.TabIndex = 21
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Enabled = False
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(451, 120)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 22
        Me.cmdBrowse.Text = "&Browse..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 157)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(540, 50)
        Me.Panel1.TabIndex = 23
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(451, 14)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(370, 14)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'ofdLogoLocation
        '
        Me.ofdLogoLocation.AddExtension = False
        Me.ofdLogoLocation.Filter = "Image Files (*.bmp, *.gif, *.jpg, *.jpeg, *.png, *.emf, *.wmf)|*.bmp;*.gif;*.jpg;" & _
            "*.jpeg;*.png;*.emf; *.wmf"
        Me.ofdLogoLocation.InitialDirectory = "c:\"
        Me.ofdLogoLocation.Title = "Logo file location"
        '
        'picCrest
        '
        Me.picCrest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCrest.Image = CType(resources.GetObject("picCrest.Image"), System.Drawing.Image)
        Me.picCrest.ImageLocation = ""
        Me.picCrest.Location = New System.Drawing.Point(15, 48)
        Me.picCrest.Name = "picCrest"
        Me.picCrest.Size = New System.Drawing.Size(50, 50)
        Me.picCrest.TabIndex = 24
        Me.picCrest.TabStop = False
        Me.picCrest.Visible = False
        '
        'frmChangeLogo
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(540, 207)
        Me.Controls.Add(Me.picCrest)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtFileLocation)
        Me.Controls.Add(Me.rdbLogoCustom)
        Me.Controls.Add(Me.rdbLogoDisplay)
        Me.Controls.Add(Me.rdbLogoNoDisplay)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lbltext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChangeLogo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form Logo"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.picCrest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbltext As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents rdbLogoNoDisplay As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLogoDisplay As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLogoCustom As System.Windows.Forms.RadioButton
    Friend WithEvents txtFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents ofdLogoLocation As System.Windows.Forms.OpenFileDialog
    Friend WithEvents picCrest As System.Windows.Forms.PictureBox
End Class
