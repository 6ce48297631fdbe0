<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucJobExplorer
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucJobExplorer))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TB_JobExplorerTools1 = New SynoNia.TB_JobExplorerTools()
        Me.ProjectsAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection()
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.ContractReference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WorksName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastEdited = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormOfContractType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutputDirectory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjectType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsRecallable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContractVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.padder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjectsDataSet1 = New CAFgenNavigator.ProjectsDataSet()
        Me.pnlMain.SuspendLayout()
        Me.ContextMenu1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectsDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.Panel1)
        Me.pnlMain.Controls.Add(Me.dgv)
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(0)
        Me.pnlMain.Size = New System.Drawing.Size(568, 264)
        '
        'TB_JobExplorerTools1
        '
        Me.TB_JobExplorerTools1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.TB_JobExplorerTools1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_JobExplorerTools1.Location = New System.Drawing.Point(2, 2)
        Me.TB_JobExplorerTools1.Name = "TB_JobExplorerTools1"
        Me.TB_JobExplorerTools1.Size = New System.Drawing.Size(548, 22)
        Me.TB_JobExplorerTools1.TabIndex = 0
        '
        'ProjectsAdapter
        '
        Me.ProjectsAdapter.DeleteCommand = Me.OleDbDeleteCommand1
        Me.ProjectsAdapter.InsertCommand = Me.OleDbInsertCommand1
        Me.ProjectsAdapter.SelectCommand = Me.OleDbSelectCommand1
        Me.ProjectsAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Projects", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("ContractReference", "ContractReference"), New System.Data.Common.DataColumnMapping("FormOfContractType", "FormOfContractType"), New System.Data.Common.DataColumnMapping("ID", "ID"), New System.Data.Common.DataColumnMapping("LastEdited", "LastEdited"), New System.Data.Common.DataColumnMapping("OutputDirectory", "OutputDirectory"), New System.Data.Common.DataColumnMapping("WorksName", "WorksName"), New System.Data.Common.DataColumnMapping("ProjectType", "ProjectType"), New System.Data.Common.DataColumnMapping("IsRecallable", "IsRecallable"), New System.Data.Common.DataColumnMapping("ContractVersion", "ContractVersion")})})
        Me.ProjectsAdapter.UpdateCommand = Me.OleDbUpdateCommand1
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = resources.GetString("OleDbDeleteCommand1.CommandText")
        Me.OleDbDeleteCommand1.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("IsNull_ContractReference", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "ContractReference", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractReference", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ContractReference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormOfContractType", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormOfContractType", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_LastEdited", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "LastEdited", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_LastEdited", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LastEdited", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_OutputDirectory", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "OutputDirectory", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_OutputDirectory", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "OutputDirectory", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_WorksName", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "WorksName", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_WorksName", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WorksName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ProjectType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "ProjectType", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectType", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProjectType", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_IsRecallable", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "IsRecallable", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsRecallable", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsRecallable", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ContractVersion", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "ContractVersion", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractVersion", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ContractVersion", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\CAFs\datastore\CAFtab.cadb;Persis" &
    "t Security Info=True;Jet OLEDB:Database Password=<database-password>"
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = resources.GetString("OleDbInsertCommand1.CommandText")
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("ContractReference", System.Data.OleDb.OleDbType.VarWChar, 0, "ContractReference"), New System.Data.OleDb.OleDbParameter("FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, "FormOfContractType"), New System.Data.OleDb.OleDbParameter("ID", System.Data.OleDb.OleDbType.VarWChar, 0, "ID"), New System.Data.OleDb.OleDbParameter("LastEdited", System.Data.OleDb.OleDbType.[Date], 0, "LastEdited"), New System.Data.OleDb.OleDbParameter("OutputDirectory", System.Data.OleDb.OleDbType.VarWChar, 0, "OutputDirectory"), New System.Data.OleDb.OleDbParameter("WorksName", System.Data.OleDb.OleDbType.VarWChar, 0, "WorksName"), New System.Data.OleDb.OleDbParameter("ProjectType", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "ProjectType"), New System.Data.OleDb.OleDbParameter("IsRecallable", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "IsRecallable"), New System.Data.OleDb.OleDbParameter("ContractVersion", System.Data.OleDb.OleDbType.VarWChar, 0, "ContractVersion")})
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT        ContractReference, FormOfContractType, ID, LastEdited, OutputDirectory, WorksName, ProjectType, IsRecallable, ContractVersion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM            Projects"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = resources.GetString("OleDbUpdateCommand1.CommandText")
        Me.OleDbUpdateCommand1.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("ContractReference", System.Data.OleDb.OleDbType.VarWChar, 0, "ContractReference"), New System.Data.OleDb.OleDbParameter("FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, "FormOfContractType"), New System.Data.OleDb.OleDbParameter("ID", System.Data.OleDb.OleDbType.VarWChar, 0, "ID"), New System.Data.OleDb.OleDbParameter("LastEdited", System.Data.OleDb.OleDbType.[Date], 0, "LastEdited"), New System.Data.OleDb.OleDbParameter("OutputDirectory", System.Data.OleDb.OleDbType.VarWChar, 0, "OutputDirectory"), New System.Data.OleDb.OleDbParameter("WorksName", System.Data.OleDb.OleDbType.VarWChar, 0, "WorksName"), New System.Data.OleDb.OleDbParameter("ProjectType", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "ProjectType"), New System.Data.OleDb.OleDbParameter("IsRecallable", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "IsRecallable"), New System.Data.OleDb.OleDbParameter("ContractVersion", System.Data.OleDb.OleDbType.VarWChar, 0, "ContractVersion"), New System.Data.OleDb.OleDbParameter("IsNull_ContractReference", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "ContractReference", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractReference", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ContractReference", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormOfContractType", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormOfContractType", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_LastEdited", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "LastEdited", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_LastEdited", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LastEdited", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_OutputDirectory", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "OutputDirectory", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_OutputDirectory", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "OutputDirectory", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_WorksName", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "WorksName", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_WorksName", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WorksName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ProjectType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "ProjectType", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectType", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProjectType", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_IsRecallable", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "IsRecallable", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsRecallable", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsRecallable", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ContractVersion", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "ContractVersion", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractVersion", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ContractVersion", System.Data.DataRowVersion.Original, Nothing)})
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit, Me.mnuDelete})
        Me.ContextMenu1.Name = "ContextMenu1"
        Me.ContextMenu1.Size = New System.Drawing.Size(108, 48)
        '
        'mnuEdit
        '
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(107, 22)
        Me.mnuEdit.Text = "Edit"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(107, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 108)
        Me.Panel1.TabIndex = 7
        Me.Panel1.Visible = False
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
        Me.Label1.Text = "There are currently no jobs in this datastore."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToOrderColumns = True
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.AutoGenerateColumns = False
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ContractReference, Me.WorksName, Me.LastEdited, Me.FormOfContractType, Me.ID, Me.OutputDirectory, Me.ProjectType, Me.IsRecallable, Me.ContractVersion, Me.padder})
        Me.dgv.DataMember = "Projects"
        Me.dgv.DataSource = Me.ProjectsDataSet1
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.GridColor = System.Drawing.Color.White
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.RowTemplate.Height = 18
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.ShowCellToolTips = False
        Me.dgv.Size = New System.Drawing.Size(568, 264)
        Me.dgv.TabIndex = 5
        '
        'ContractReference
        '
        Me.ContractReference.DataPropertyName = "ContractReference"
        Me.ContractReference.HeaderText = "Ref."
        Me.ContractReference.Name = "ContractReference"
        Me.ContractReference.ReadOnly = True
        Me.ContractReference.Width = 65
        '
        'WorksName
        '
        Me.WorksName.DataPropertyName = "WorksName"
        Me.WorksName.HeaderText = "Title"
        Me.WorksName.Name = "WorksName"
        Me.WorksName.ReadOnly = True
        Me.WorksName.Width = 200
        '
        'LastEdited
        '
        Me.LastEdited.DataPropertyName = "LastEdited"
        DataGridViewCellStyle3.Format = "g"
        Me.LastEdited.DefaultCellStyle = DataGridViewCellStyle3
        Me.LastEdited.HeaderText = "Date modified"
        Me.LastEdited.Name = "LastEdited"
        Me.LastEdited.ReadOnly = True
        Me.LastEdited.Width = 110
        '
        'FormOfContractType
        '
        Me.FormOfContractType.DataPropertyName = "FormOfContractType"
        Me.FormOfContractType.HeaderText = "Form of contract"
        Me.FormOfContractType.Name = "FormOfContractType"
        Me.FormOfContractType.ReadOnly = True
        Me.FormOfContractType.Width = 120
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'OutputDirectory
        '
        Me.OutputDirectory.DataPropertyName = "OutputDirectory"
        Me.OutputDirectory.HeaderText = "OutputDirectory"
        Me.OutputDirectory.Name = "OutputDirectory"
        Me.OutputDirectory.ReadOnly = True
        Me.OutputDirectory.Visible = False
        '
        'ProjectType
        '
        Me.ProjectType.DataPropertyName = "ProjectType"
        Me.ProjectType.HeaderText = "ProjectType"
        Me.ProjectType.Name = "ProjectType"
        Me.ProjectType.ReadOnly = True
        Me.ProjectType.Visible = False
        '
        'IsRecallable
        '
        Me.IsRecallable.DataPropertyName = "IsRecallable"
        Me.IsRecallable.HeaderText = "IsRecallable"
        Me.IsRecallable.Name = "IsRecallable"
        Me.IsRecallable.ReadOnly = True
        Me.IsRecallable.Visible = False
        '
        'ContractVersion
        '
        Me.ContractVersion.DataPropertyName = "ContractVersion"
        Me.ContractVersion.HeaderText = "ContractVersion"
        Me.ContractVersion.Name = "ContractVersion"
        Me.ContractVersion.ReadOnly = True
        Me.ContractVersion.Visible = False
        '
        'padder
        '
        Me.padder.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.padder.HeaderText = ""
        Me.padder.Name = "padder"
        Me.padder.ReadOnly = True
        '
        'ProjectsDataSet1
        '
        Me.ProjectsDataSet1.DataSetName = "ProjectsDataSet"
        Me.ProjectsDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ucJobExplorer
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Name = "ucJobExplorer"
        Me.Size = New System.Drawing.Size(568, 264)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.pnlMain.ResumeLayout(False)
        Me.ContextMenu1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectsDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TB_JobExplorerTools1 As SynoNia.TB_JobExplorerTools
    Friend WithEvents ProjectsAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents ProjectsDataSet1 As CAFgenNavigator.ProjectsDataSet
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents ContractReference As DataGridViewTextBoxColumn
    Friend WithEvents WorksName As DataGridViewTextBoxColumn
    Friend WithEvents LastEdited As DataGridViewTextBoxColumn
    Friend WithEvents FormOfContractType As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents OutputDirectory As DataGridViewTextBoxColumn
    Friend WithEvents ProjectType As DataGridViewTextBoxColumn
    Friend WithEvents IsRecallable As DataGridViewTextBoxColumn
    Friend WithEvents ContractVersion As DataGridViewTextBoxColumn
    Friend WithEvents padder As DataGridViewTextBoxColumn
    Friend WithEvents dgv As DataGridView
End Class
