<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class ucClerkOfWorksDirection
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

   Friend WithEvents lblSplitter As System.Windows.Forms.Label
   Friend WithEvents pnlBack As System.Windows.Forms.Panel
   Friend WithEvents pnlDirection As System.Windows.Forms.Panel
   Friend WithEvents pnlTextBoxBorder As System.Windows.Forms.Panel
   Friend WithEvents pnlDesc As System.Windows.Forms.Panel
   Friend WithEvents rtfItem As System.Windows.Forms.RichTextBox
   Friend WithEvents pnlDivider1 As System.Windows.Forms.Panel
   Friend WithEvents pnlNumber As System.Windows.Forms.Panel
   Friend WithEvents txtNumber As System.Windows.Forms.TextBox
   Friend WithEvents pnlDivider0 As System.Windows.Forms.Panel
   Friend WithEvents pnlCheck As System.Windows.Forms.Panel
   Friend WithEvents chkBox As System.Windows.Forms.CheckBox
   Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl

   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ucClerkOfWorksDirection))
      Me.lblSplitter = New System.Windows.Forms.Label
      Me.pnlBack = New System.Windows.Forms.Panel
      Me.pnlDirection = New System.Windows.Forms.Panel
      Me.pnlTextBoxBorder = New System.Windows.Forms.Panel
      Me.pnlDesc = New System.Windows.Forms.Panel
      Me.rtfItem = New System.Windows.Forms.RichTextBox
      Me.pnlDivider1 = New System.Windows.Forms.Panel
      Me.pnlNumber = New System.Windows.Forms.Panel
      Me.txtNumber = New System.Windows.Forms.TextBox
      Me.pnlDivider0 = New System.Windows.Forms.Panel
      Me.pnlCheck = New System.Windows.Forms.Panel
      Me.chkBox = New System.Windows.Forms.CheckBox
      Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl
      Me.pnlBack.SuspendLayout()
      Me.pnlDirection.SuspendLayout()
      Me.pnlTextBoxBorder.SuspendLayout()
      Me.pnlDesc.SuspendLayout()
      Me.pnlNumber.SuspendLayout()
      Me.pnlCheck.SuspendLayout()
      CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'lblSplitter
      '
      Me.lblSplitter.BackColor = System.Drawing.SystemColors.Desktop
      Me.lblSplitter.Cursor = System.Windows.Forms.Cursors.HSplit
      Me.lblSplitter.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.lblSplitter.Location = New System.Drawing.Point(1, 92)
      Me.lblSplitter.Name = "lblSplitter"
      Me.lblSplitter.Size = New System.Drawing.Size(614, 3)
      Me.lblSplitter.TabIndex = 0
      '
      'pnlBack
      '
      Me.pnlBack.BackColor = System.Drawing.Color.DimGray
      Me.pnlBack.Controls.Add(Me.pnlDirection)
      Me.pnlBack.Controls.Add(Me.pnlDivider1)
      Me.pnlBack.Controls.Add(Me.pnlNumber)
      Me.pnlBack.Controls.Add(Me.pnlDivider0)
      Me.pnlBack.Controls.Add(Me.pnlCheck)
      Me.pnlBack.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlBack.DockPadding.All = 1
      Me.pnlBack.Location = New System.Drawing.Point(1, 1)
      Me.pnlBack.Name = "pnlBack"
      Me.pnlBack.Size = New System.Drawing.Size(614, 91)
      Me.pnlBack.TabIndex = 0
      '
      'pnlDirection
      '
      Me.pnlDirection.BackColor = System.Drawing.Color.WhiteSmoke
      Me.pnlDirection.Controls.Add(Me.pnlTextBoxBorder)
      Me.pnlDirection.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlDirection.DockPadding.Bottom = 5
      Me.pnlDirection.DockPadding.Left = 5
      Me.pnlDirection.DockPadding.Right = 5
      Me.pnlDirection.DockPadding.Top = 5
      Me.pnlDirection.Location = New System.Drawing.Point(89, 1)
      Me.pnlDirection.Name = "pnlDirection"
      Me.pnlDirection.Size = New System.Drawing.Size(524, 89)
      Me.pnlDirection.TabIndex = 3
      '
      'pnlTextBoxBorder
      '
      Me.pnlTextBoxBorder.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
      Me.pnlTextBoxBorder.Controls.Add(Me.pnlDesc)
      Me.pnlTextBoxBorder.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlTextBoxBorder.DockPadding.All = 1
      Me.pnlTextBoxBorder.Location = New System.Drawing.Point(5, 5)
      Me.pnlTextBoxBorder.Name = "pnlTextBoxBorder"
      Me.pnlTextBoxBorder.Size = New System.Drawing.Size(514, 79)
      Me.pnlTextBoxBorder.TabIndex = 1
      '
      'pnlDesc
      '
      Me.pnlDesc.Controls.Add(Me.rtfItem)
      Me.pnlDesc.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlDesc.Location = New System.Drawing.Point(1, 1)
      Me.pnlDesc.Name = "pnlDesc"
      Me.pnlDesc.Size = New System.Drawing.Size(512, 77)
      Me.pnlDesc.TabIndex = 3
      '
      'rtfItem
      '
      Me.rtfItem.BorderStyle = System.Windows.Forms.BorderStyle.None
      Me.rtfItem.Dock = System.Windows.Forms.DockStyle.Fill
      Me.rtfItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.rtfItem.ForeColor = System.Drawing.Color.Black
      Me.rtfItem.Location = New System.Drawing.Point(0, 0)
      Me.rtfItem.Name = "rtfItem"
      Me.rtfItem.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
      Me.rtfItem.ShowSelectionMargin = True
      Me.rtfItem.Size = New System.Drawing.Size(512, 77)
      Me.rtfItem.TabIndex = 0
      Me.rtfItem.Text = ""
      '
      'pnlDivider1
      '
      Me.pnlDivider1.Dock = System.Windows.Forms.DockStyle.Left
      Me.pnlDivider1.Location = New System.Drawing.Point(88, 1)
      Me.pnlDivider1.Name = "pnlDivider1"
      Me.pnlDivider1.Size = New System.Drawing.Size(1, 89)
      Me.pnlDivider1.TabIndex = 0
      '
      'pnlNumber
      '
      Me.pnlNumber.BackColor = System.Drawing.Color.WhiteSmoke
      Me.pnlNumber.Controls.Add(Me.txtNumber)
      Me.pnlNumber.Dock = System.Windows.Forms.DockStyle.Left
      Me.pnlNumber.DockPadding.Left = 5
      Me.pnlNumber.DockPadding.Right = 5
      Me.pnlNumber.DockPadding.Top = 5
      Me.pnlNumber.Location = New System.Drawing.Point(24, 1)
      Me.pnlNumber.Name = "pnlNumber"
      Me.pnlNumber.Size = New System.Drawing.Size(64, 89)
      Me.pnlNumber.TabIndex = 2
      '
      'txtNumber
      '
      Me.txtNumber.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
      Me.txtNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.txtNumber.Dock = System.Windows.Forms.DockStyle.Top
      Me.txtNumber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtNumber.Location = New System.Drawing.Point(5, 5)
      Me.txtNumber.Name = "txtNumber"
      Me.txtNumber.Size = New System.Drawing.Size(54, 21)
      Me.txtNumber.TabIndex = 0
      Me.txtNumber.Text = "0.00"
      '
      'pnlDivider0
      '
      Me.pnlDivider0.Dock = System.Windows.Forms.DockStyle.Left
      Me.pnlDivider0.Location = New System.Drawing.Point(23, 1)
      Me.pnlDivider0.Name = "pnlDivider0"
      Me.pnlDivider0.Size = New System.Drawing.Size(1, 89)
      Me.pnlDivider0.TabIndex = 0
      '
      'pnlCheck
      '
      Me.pnlCheck.BackColor = System.Drawing.Color.WhiteSmoke
      Me.pnlCheck.Controls.Add(Me.chkBox)
      Me.pnlCheck.Dock = System.Windows.Forms.DockStyle.Left
      Me.pnlCheck.DockPadding.Bottom = 5
      Me.pnlCheck.DockPadding.Left = 5
      Me.pnlCheck.DockPadding.Right = 5
      Me.pnlCheck.DockPadding.Top = 6
      Me.pnlCheck.Location = New System.Drawing.Point(1, 1)
      Me.pnlCheck.Name = "pnlCheck"
      Me.pnlCheck.Size = New System.Drawing.Size(22, 89)
      Me.pnlCheck.TabIndex = 1
      '
      'chkBox
      '
      Me.chkBox.BackColor = System.Drawing.SystemColors.Control
      Me.chkBox.Dock = System.Windows.Forms.DockStyle.Top
      Me.chkBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.chkBox.ForeColor = System.Drawing.Color.Black
      Me.chkBox.Location = New System.Drawing.Point(5, 6)
      Me.chkBox.Name = "chkBox"
      Me.chkBox.Size = New System.Drawing.Size(12, 12)
      Me.chkBox.TabIndex = 0
      Me.chkBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
      'ucClerkOfWorksDirection
      '
      Me.BackColor = System.Drawing.Color.WhiteSmoke
      Me.Controls.Add(Me.AxSpellicanCtrl1)
      Me.Controls.Add(Me.pnlBack)
      Me.Controls.Add(Me.lblSplitter)
      Me.DockPadding.All = 1
      Me.Name = "ucClerkOfWorksDirection"
      Me.Size = New System.Drawing.Size(616, 96)
      Me.pnlBack.ResumeLayout(False)
      Me.pnlDirection.ResumeLayout(False)
      Me.pnlTextBoxBorder.ResumeLayout(False)
      Me.pnlDesc.ResumeLayout(False)
      Me.pnlNumber.ResumeLayout(False)
      Me.pnlCheck.ResumeLayout(False)
      CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
End Class
