<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeDataSource
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtNBSAddressBookLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtDatasourceLocation As System.Windows.Forms.TextBox
    Friend WithEvents cmdNBSAddressBookLocationBrowse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDataSourcelocationBrowse As System.Windows.Forms.Button
    Friend WithEvents lblDBLocn As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkDatastoreHelp As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChangeDataSource))
        Me.txtNBSAddressBookLocation = New System.Windows.Forms.TextBox()
        Me.txtDatasourceLocation = New System.Windows.Forms.TextBox()
        Me.cmdNBSAddressBookLocationBrowse = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdDataSourcelocationBrowse = New System.Windows.Forms.Button()
        Me.lblDBLocn = New System.Windows.Forms.Label()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lnkDatastoreHelp = New System.Windows.Forms.LinkLabel()
        Me.pnlButtons.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNBSAddressBookLocation
        '
        Me.txtNBSAddressBookLocation.BackColor = System.Drawing.Color.White
        Me.txtNBSAddressBookLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNBSAddressBookLocation.Location = New System.Drawing.Point(16, 72)
        Me.txtNBSAddressBookLocation.Name = "txtNBSAddressBookLocation"
        Me.txtNBSAddressBookLocation.ReadOnly = True
        Me.txtNBSAddressBookLocation.Size = New System.Drawing.Size(248, 20)
        Me.txtNBSAddressBookLocation.TabIndex = 11
        Me.txtNBSAddressBookLocation.Visible = False
        '
        'txtDatasourceLocation
        '
        Me.txtDatasourceLocation.BackColor = System.Drawing.Color.White
        Me.txtDatasourceLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatasourceLocation.Location = New System.Drawing.Point(16, 24)
        Me.txtDatasourceLocation.Name = "txtDatasourceLocation"
        Me.txtDatasourceLocation.ReadOnly = True
        Me.txtDatasourceLocation.Size = New System.Drawing.Size(248, 20)
        Me.txtDatasourceLocation.TabIndex = 8
        '
        'cmdNBSAddressBookLocationBrowse
        '
        Me.cmdNBSAddressBookLocationBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNBSAddressBookLocationBrowse.Location = New System.Drawing.Point(272, 72)
        Me.cmdNBSAddressBookLocationBrowse.Name = "cmdNBSAddressBookLocationBrowse"
        Me.cmdNBSAddressBookLocationBrowse.Size = New System.Drawing.Size(24, 20)
        Me.cmdNBSAddressBookLocationBrowse.TabIndex = 12
        Me.cmdNBSAddressBookLocationBrowse.Text = "..."
        Me.cmdNBSAddressBookLocationBrowse.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "NBS AddressBook Location:"
        Me.Label1.Visible = False
        '
        'cmdDataSourcelocationBrowse
        '
        Me.cmdDataSourcelocationBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDataSourcelocationBrowse.Location = New System.Drawing.Point(272, 24)
        Me.cmdDataSourcelocationBrowse.Name = "cmdDataSourcelocationBrowse"
        Me.cmdDataSourcelocationBrowse.Size = New System.Drawing.Size(24, 20)
        Me.cmdDataSourcelocationBrowse.TabIndex = 9
        Me.cmdDataSourcelocationBrowse.Text = "..."
        '
        'lblDBLocn
        '
        Me.lblDBLocn.Location = New System.Drawing.Point(16, 8)
        Me.lblDBLocn.Name = "lblDBLocn"
        Me.lblDBLocn.Size = New System.Drawing.Size(152, 16)
        Me.lblDBLocn.TabIndex = 10
        Me.lblDBLocn.Text = "Data Store Location:"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.cmdCancel)
        Me.pnlButtons.Controls.Add(Me.cmdOk)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 102)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(312, 40)
        Me.pnlButtons.TabIndex = 14
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(232, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 24)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(160, 8)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 24)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "OK"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'lnkDatastoreHelp
        '
        Me.lnkDatastoreHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDatastoreHelp.Location = New System.Drawing.Point(32, 56)
        Me.lnkDatastoreHelp.Name = "lnkDatastoreHelp"
        Me.lnkDatastoreHelp.Size = New System.Drawing.Size(232, 16)
        Me.lnkDatastoreHelp.TabIndex = 18
        Me.lnkDatastoreHelp.TabStop = True
        Me.lnkDatastoreHelp.Text = "More about changing the data store"
        '
        'frmChangeDataSource
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(312, 142)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnkDatastoreHelp)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.txtNBSAddressBookLocation)
        Me.Controls.Add(Me.txtDatasourceLocation)
        Me.Controls.Add(Me.cmdNBSAddressBookLocationBrowse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdDataSourcelocationBrowse)
        Me.Controls.Add(Me.lblDBLocn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChangeDataSource"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmChangeDataSource"
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
