Option Strict Off

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucActiveJob
    Inherits SynoNia.ExpandingPanel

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
    Friend WithEvents TB_ActiveJobTools1 As SynoNia.TB_ActiveJobTools
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlItems As System.Windows.Forms.Panel
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents FormsInProjectAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDeleteCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents FormsInProjectDataSet1 As CAFgenNavigator.FormsInProjectDataSet
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FormTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusIcon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DateCreated As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProjectID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents padder As System.Windows.Forms.DataGridViewTextBoxColumn

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucActiveJob))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TB_ActiveJobTools1 = New SynoNia.TB_ActiveJobTools()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlItems = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.FormTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DateCreated = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjectID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.padder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormsInProjectDataSet1 = New CAFgenNavigator.FormsInProjectDataSet()
        Me.ProjectStore1 = New CAFProjectStore.ProjectStore()
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection()
        Me.FormsInProjectAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand9 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand9 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand11 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand9 = New System.Data.OleDb.OleDbCommand()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlMain.SuspendLayout()
        Me.pnlItems.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormsInProjectDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.AllowDrop = True
        Me.pnlMain.Controls.Add(Me.pnlItems)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(0)
        Me.pnlMain.Size = New System.Drawing.Size(571, 384)
        '
        'TB_ActiveJobTools1
        '
        Me.TB_ActiveJobTools1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.TB_ActiveJobTools1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_ActiveJobTools1.Location = New System.Drawing.Point(2, 2)
        Me.TB_ActiveJobTools1.Name = "TB_ActiveJobTools1"
        Me.TB_ActiveJobTools1.Size = New System.Drawing.Size(372, 22)
        Me.TB_ActiveJobTools1.TabIndex = 0
        '
        'pnlItems
        '
        Me.pnlItems.AllowDrop = True
        Me.pnlItems.BackColor = System.Drawing.Color.White
        Me.pnlItems.Controls.Add(Me.Panel1)
        Me.pnlItems.Controls.Add(Me.dgv)
        Me.pnlItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItems.Location = New System.Drawing.Point(0, 0)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(571, 384)
        Me.pnlItems.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 108)
        Me.Panel1.TabIndex = 6
        Me.Panel1.Visible = False
        Me.Panel1.AllowDrop = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(527, 108)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "There are currently no forms in this job."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AllowDrop = True
        '
        'dgv
        '
        Me.dgv.AllowDrop = True
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToOrderColumns = True
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.AutoGenerateColumns = False
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FormTitle, Me.FormNo, Me.FormStatus, Me.StatusIcon, Me.DateCreated, Me.FormCode, Me.FormRef, Me.ProjectID, Me.padder})
        Me.dgv.DataMember = "Projects_and_Forms"
        Me.dgv.DataSource = Me.FormsInProjectDataSet1
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.GridColor = System.Drawing.Color.White
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.Margin = New System.Windows.Forms.Padding(0)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv.RowTemplate.Height = 18
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(571, 384)
        Me.dgv.TabIndex = 5
        '
        'FormTitle
        '
        Me.FormTitle.DataPropertyName = "FormTitle"
        Me.FormTitle.HeaderText = "FormTitle"
        Me.FormTitle.Name = "FormTitle"
        Me.FormTitle.ReadOnly = True
        Me.FormTitle.Width = 195
        '
        'FormNo
        '
        Me.FormNo.DataPropertyName = "FormNo"
        Me.FormNo.HeaderText = "FormNo"
        Me.FormNo.Name = "FormNo"
        Me.FormNo.ReadOnly = True
        Me.FormNo.Width = 75
        '
        'FormStatus
        '
        Me.FormStatus.DataPropertyName = "FormStatus"
        Me.FormStatus.HeaderText = "FormStatus"
        Me.FormStatus.Name = "FormStatus"
        Me.FormStatus.ReadOnly = True
        Me.FormStatus.Visible = False
        Me.FormStatus.Width = 70
        '
        'StatusIcon
        '
        Me.StatusIcon.HeaderText = "Status"
        Me.StatusIcon.Image = CType(resources.GetObject("StatusIcon.Image"), System.Drawing.Image)
        Me.StatusIcon.Name = "StatusIcon"
        Me.StatusIcon.ReadOnly = True
        Me.StatusIcon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.StatusIcon.Width = 70
        '
        'DateCreated
        '
        Me.DateCreated.DataPropertyName = "DateCreated"
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DateCreated.DefaultCellStyle = DataGridViewCellStyle4
        Me.DateCreated.HeaderText = "DateCreated"
        Me.DateCreated.Name = "DateCreated"
        Me.DateCreated.ReadOnly = True
        Me.DateCreated.Width = 115
        '
        'FormCode
        '
        Me.FormCode.DataPropertyName = "FormCode"
        Me.FormCode.HeaderText = "FormCode"
        Me.FormCode.Name = "FormCode"
        Me.FormCode.ReadOnly = True
        Me.FormCode.Visible = False
        '
        'FormRef
        '
        Me.FormRef.DataPropertyName = "FormRef"
        Me.FormRef.HeaderText = "FormRef"
        Me.FormRef.Name = "FormRef"
        Me.FormRef.ReadOnly = True
        Me.FormRef.Visible = False
        '
        'ProjectID
        '
        Me.ProjectID.DataPropertyName = "ProjectID"
        Me.ProjectID.HeaderText = "ProjectID"
        Me.ProjectID.Name = "ProjectID"
        Me.ProjectID.ReadOnly = True
        Me.ProjectID.Visible = False
        '
        'padder
        '
        Me.padder.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.padder.HeaderText = ""
        Me.padder.Name = "padder"
        Me.padder.ReadOnly = True
        '
        'FormsInProjectDataSet1
        '
        Me.FormsInProjectDataSet1.DataSetName = "FormsInProjectDataSet"
        Me.FormsInProjectDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProjectStore1
        '
        Me.ProjectStore1.Location = New System.Drawing.Point(0, 0)
        Me.ProjectStore1.Name = "ProjectStore1"
        Me.ProjectStore1.Size = New System.Drawing.Size(150, 150)
        Me.ProjectStore1.TabIndex = 0
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""C:\TelmeVik.root\NB" &
    "SContractAdministrator\CAFtab.cadb"""
        '
        'FormsInProjectAdapter
        '
        Me.FormsInProjectAdapter.DeleteCommand = Me.OleDbDeleteCommand9
        Me.FormsInProjectAdapter.InsertCommand = Me.OleDbInsertCommand9
        Me.FormsInProjectAdapter.SelectCommand = Me.OleDbSelectCommand11
        Me.FormsInProjectAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Projects_and_Forms", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("DateCreated", "DateCreated"), New System.Data.Common.DataColumnMapping("FormCode", "FormCode"), New System.Data.Common.DataColumnMapping("FormNo", "FormNo"), New System.Data.Common.DataColumnMapping("FormRef", "FormRef"), New System.Data.Common.DataColumnMapping("FormStatus", "FormStatus"), New System.Data.Common.DataColumnMapping("FormTitle", "FormTitle"), New System.Data.Common.DataColumnMapping("ProjectID", "ProjectID")})})
        Me.FormsInProjectAdapter.UpdateCommand = Me.OleDbUpdateCommand9
        '
        'OleDbDeleteCommand9
        '
        Me.OleDbDeleteCommand9.CommandText = resources.GetString("OleDbDeleteCommand9.CommandText")
        Me.OleDbDeleteCommand9.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand9.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProjectID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormCode", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormCode", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormNo", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormNo", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormStatus", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormStatus", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle1", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand9
        '
        Me.OleDbInsertCommand9.CommandText = "INSERT INTO Projects_and_Forms(DateCreated, FormCode, FormNo, FormRef, FormStatus" &
    ", FormTitle, ProjectID) VALUES (?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand9.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand9.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, "DateCreated"), New System.Data.OleDb.OleDbParameter("FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, "FormCode"), New System.Data.OleDb.OleDbParameter("FormNo", System.Data.OleDb.OleDbType.[Integer], 0, "FormNo"), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, "FormRef"), New System.Data.OleDb.OleDbParameter("FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, "FormStatus"), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, "FormTitle"), New System.Data.OleDb.OleDbParameter("ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, "ProjectID")})
        '
        'OleDbSelectCommand11
        '
        Me.OleDbSelectCommand11.CommandText = "SELECT DateCreated, FormCode, FormNo, FormRef, FormStatus, FormTitle, ProjectID F" &
    "ROM Projects_and_Forms WHERE (ProjectID = ?)"
        Me.OleDbSelectCommand11.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand11.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, "ProjectID")})
        '
        'OleDbUpdateCommand9
        '
        Me.OleDbUpdateCommand9.CommandText = resources.GetString("OleDbUpdateCommand9.CommandText")
        Me.OleDbUpdateCommand9.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand9.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, "DateCreated"), New System.Data.OleDb.OleDbParameter("FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, "FormCode"), New System.Data.OleDb.OleDbParameter("FormNo", System.Data.OleDb.OleDbType.[Integer], 0, "FormNo"), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, "FormRef"), New System.Data.OleDb.OleDbParameter("FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, "FormStatus"), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, "FormTitle"), New System.Data.OleDb.OleDbParameter("ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, "ProjectID"), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProjectID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormCode", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormCode", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormNo", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormNo", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormStatus", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormStatus", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle1", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing)})
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit, Me.mnuRecall, Me.mnuDelete, Me.mnuPrintPreview})
        Me.ContextMenu1.Name = "ContextMenu1"
        Me.ContextMenu1.Size = New System.Drawing.Size(192, 92)
        '
        'mnuEdit
        '
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(191, 22)
        Me.mnuEdit.Text = "Edit"
        '
        'mnuRecall
        '
        Me.mnuRecall.Name = "mnuRecall"
        Me.mnuRecall.Size = New System.Drawing.Size(191, 22)
        Me.mnuRecall.Text = "Recall last issued form"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(191, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Size = New System.Drawing.Size(191, 22)
        Me.mnuPrintPreview.Text = "Print Preview"
        '
        'ucActiveJob
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucActiveJob"
        Me.Size = New System.Drawing.Size(571, 384)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlItems.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormsInProjectDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProjectStore1 As CAFProjectStore.ProjectStore
End Class
