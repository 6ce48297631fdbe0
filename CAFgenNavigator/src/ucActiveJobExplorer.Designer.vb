<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucActiveJobExplorer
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucActiveJobExplorer))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvJobDetails = New System.Windows.Forms.DataGridView()
        Me.colJobsImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.JobsText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.img = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dgvJobForms = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Arrow2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dgvCostTracking = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Arrow3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.imlJobs = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlMain = New System.Windows.Forms.Panel()
        CType(Me.dgvJobDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJobForms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCostTracking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvJobDetails
        '
        Me.dgvJobDetails.AllowUserToAddRows = False
        Me.dgvJobDetails.AllowUserToDeleteRows = False
        Me.dgvJobDetails.AllowUserToResizeColumns = False
        Me.dgvJobDetails.AllowUserToResizeRows = False
        Me.dgvJobDetails.BackgroundColor = System.Drawing.Color.White
        Me.dgvJobDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvJobDetails.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvJobDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJobDetails.ColumnHeadersVisible = False
        Me.dgvJobDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colJobsImage, Me.JobsText, Me.img})
        Me.dgvJobDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvJobDetails.GridColor = System.Drawing.Color.White
        Me.dgvJobDetails.Location = New System.Drawing.Point(0, 0)
        Me.dgvJobDetails.Name = "dgvJobDetails"
        Me.dgvJobDetails.ReadOnly = True
        Me.dgvJobDetails.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvJobDetails.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvJobDetails.RowTemplate.Height = 18
        Me.dgvJobDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvJobDetails.Size = New System.Drawing.Size(293, 54)
        Me.dgvJobDetails.TabIndex = 1
        '
        'colJobsImage
        '
        Me.colJobsImage.HeaderText = ""
        Me.colJobsImage.Name = "colJobsImage"
        Me.colJobsImage.ReadOnly = True
        Me.colJobsImage.Width = 30
        '
        'JobsText
        '
        Me.JobsText.HeaderText = "JobsText"
        Me.JobsText.Name = "JobsText"
        Me.JobsText.ReadOnly = True
        Me.JobsText.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.JobsText.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.JobsText.Width = 125
        '
        'img
        '
        Me.img.HeaderText = "img"
        Me.img.Name = "img"
        Me.img.ReadOnly = True
        Me.img.Width = 15
        '
        'dgvJobForms
        '
        Me.dgvJobForms.AllowUserToAddRows = False
        Me.dgvJobForms.AllowUserToDeleteRows = False
        Me.dgvJobForms.AllowUserToResizeColumns = False
        Me.dgvJobForms.AllowUserToResizeRows = False
        Me.dgvJobForms.BackgroundColor = System.Drawing.Color.White
        Me.dgvJobForms.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvJobForms.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvJobForms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJobForms.ColumnHeadersVisible = False
        Me.dgvJobForms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn1, Me.Arrow2})
        Me.dgvJobForms.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvJobForms.GridColor = System.Drawing.Color.White
        Me.dgvJobForms.Location = New System.Drawing.Point(0, 54)
        Me.dgvJobForms.Name = "dgvJobForms"
        Me.dgvJobForms.ReadOnly = True
        Me.dgvJobForms.RowHeadersVisible = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvJobForms.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvJobForms.RowTemplate.Height = 18
        Me.dgvJobForms.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvJobForms.Size = New System.Drawing.Size(293, 23)
        Me.dgvJobForms.TabIndex = 2
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = resources.GetObject("DataGridViewCellStyle2.NullValue")
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 45
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "JobsText"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 125
        '
        'Arrow2
        '
        Me.Arrow2.HeaderText = "Arrow2"
        Me.Arrow2.Name = "Arrow2"
        Me.Arrow2.ReadOnly = True
        Me.Arrow2.Width = 15
        '
        'dgvCostTracking
        '
        Me.dgvCostTracking.AllowUserToAddRows = False
        Me.dgvCostTracking.AllowUserToDeleteRows = False
        Me.dgvCostTracking.AllowUserToResizeColumns = False
        Me.dgvCostTracking.AllowUserToResizeRows = False
        Me.dgvCostTracking.BackgroundColor = System.Drawing.Color.White
        Me.dgvCostTracking.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCostTracking.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvCostTracking.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCostTracking.ColumnHeadersVisible = False
        Me.dgvCostTracking.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn2, Me.DataGridViewTextBoxColumn2, Me.Arrow3})
        Me.dgvCostTracking.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvCostTracking.GridColor = System.Drawing.Color.White
        Me.dgvCostTracking.Location = New System.Drawing.Point(0, 77)
        Me.dgvCostTracking.Name = "dgvCostTracking"
        Me.dgvCostTracking.ReadOnly = True
        Me.dgvCostTracking.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvCostTracking.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCostTracking.RowTemplate.Height = 18
        Me.dgvCostTracking.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCostTracking.Size = New System.Drawing.Size(293, 51)
        Me.dgvCostTracking.TabIndex = 3
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Width = 30
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "JobsText"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 125
        '
        'Arrow3
        '
        Me.Arrow3.HeaderText = "Arrow3"
        Me.Arrow3.Name = "Arrow3"
        Me.Arrow3.ReadOnly = True
        Me.Arrow3.Width = 15
        '
        'imlJobs
        '
        Me.imlJobs.ImageStream = CType(resources.GetObject("imlJobs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlJobs.TransparentColor = System.Drawing.Color.Transparent
        Me.imlJobs.Images.SetKeyName(0, "job details.png")
        Me.imlJobs.Images.SetKeyName(1, "forms.png")
        Me.imlJobs.Images.SetKeyName(2, "cost tracking.bmp")
        Me.imlJobs.Images.SetKeyName(3, "pdf.png")
        Me.imlJobs.Images.SetKeyName(4, "reference form.png")
        Me.imlJobs.Images.SetKeyName(5, "team.png")
        Me.imlJobs.Images.SetKeyName(6, "sectional completion.bmp")
        Me.imlJobs.Images.SetKeyName(7, "nominatedSubContracts.png")
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.dgvCostTracking)
        Me.pnlMain.Controls.Add(Me.dgvJobForms)
        Me.pnlMain.Controls.Add(Me.dgvJobDetails)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(293, 130)
        Me.pnlMain.TabIndex = 4
        '
        'ucActiveJobExplorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucActiveJobExplorer"
        Me.Size = New System.Drawing.Size(293, 130)
        CType(Me.dgvJobDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJobForms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCostTracking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvJobDetails As System.Windows.Forms.DataGridView
    Friend WithEvents dgvJobForms As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCostTracking As System.Windows.Forms.DataGridView
    Friend WithEvents imlJobs As System.Windows.Forms.ImageList
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents colJobsImage As DataGridViewImageColumn
    Friend WithEvents JobsText As DataGridViewTextBoxColumn
    Friend WithEvents img As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents Arrow3 As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Arrow2 As DataGridViewImageColumn

End Class
