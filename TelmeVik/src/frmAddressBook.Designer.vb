<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAddressBook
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

    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDataAdapter2 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents CompanyRoleDataSet1 As CAFgenNavigator.CompanyRoleDataSet
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents cmdNewCompany As System.Windows.Forms.Button
    Friend WithEvents cmdEditCompany As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteCompany As System.Windows.Forms.Button
    Friend WithEvents GridControl1 As Xceed.Grid.GridControl
    Friend WithEvents colID As Xceed.Grid.DataBoundColumn
    Friend WithEvents colCompanyName As Xceed.Grid.DataBoundColumn
    Friend WithEvents colIsIssuer As Xceed.Grid.DataBoundColumn
    Friend WithEvents colCompaniesCompanies_and_Roles As Xceed.Grid.DataBoundColumn
    Friend WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Friend WithEvents celldataRowTemplate1ID As Xceed.Grid.DataCell
    Friend WithEvents celldataRowTemplate1CompanyName As Xceed.Grid.DataCell
    Friend WithEvents celldataRowTemplate1IsIssuer As Xceed.Grid.DataCell
    Friend WithEvents celldataRowTemplate1CompaniesCompanies_and_Roles As Xceed.Grid.DataCell
    Friend WithEvents detailGridTemplate1 As Xceed.Grid.DetailGrid
    Friend WithEvents colCompanyID As Xceed.Grid.DataBoundColumn
    Friend WithEvents colCompanyRole As Xceed.Grid.DataBoundColumn
    Friend WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Friend WithEvents celldataRowTemplate2CompanyID As Xceed.Grid.DataCell
    Friend WithEvents celldataRowTemplate2CompanyRole As Xceed.Grid.DataCell
    Friend WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents cellColumnManagerRow2CompanyID As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellColumnManagerRow2CompanyRole As Xceed.Grid.ColumnManagerCell
    Friend WithEvents GroupByRow1 As Xceed.Grid.GroupByRow
    Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents cellColumnManagerRow1ID As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellColumnManagerRow1CompanyName As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellColumnManagerRow1IsIssuer As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellColumnManagerRow1CompaniesCompanies_and_Roles As Xceed.Grid.ColumnManagerCell
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkAddressHelp As System.Windows.Forms.LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddressBook))
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection()
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbDataAdapter2 = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.CompanyRoleDataSet1 = New CAFgenNavigator.CompanyRoleDataSet()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lnkAddressHelp = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdNewCompany = New System.Windows.Forms.Button()
        Me.cmdEditCompany = New System.Windows.Forms.Button()
        Me.cmdDeleteCompany = New System.Windows.Forms.Button()
        Me.GridControl1 = New Xceed.Grid.GridControl()
        Me.colID = New Xceed.Grid.DataBoundColumn()
        Me.colCompanyName = New Xceed.Grid.DataBoundColumn()
        Me.colIsIssuer = New Xceed.Grid.DataBoundColumn()
        Me.colCompaniesCompanies_and_Roles = New Xceed.Grid.DataBoundColumn()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.celldataRowTemplate1ID = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1CompanyName = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1IsIssuer = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1CompaniesCompanies_and_Roles = New Xceed.Grid.DataCell()
        Me.detailGridTemplate1 = New Xceed.Grid.DetailGrid()
        Me.colCompanyID = New Xceed.Grid.DataBoundColumn()
        Me.colCompanyRole = New Xceed.Grid.DataBoundColumn()
        Me.dataRowTemplate2 = New Xceed.Grid.DataRow()
        Me.celldataRowTemplate2CompanyID = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2CompanyRole = New Xceed.Grid.DataCell()
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow()
        Me.cellColumnManagerRow2CompanyID = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2CompanyRole = New Xceed.Grid.ColumnManagerCell()
        Me.GroupByRow1 = New Xceed.Grid.GroupByRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.cellColumnManagerRow1ID = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1CompanyName = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1IsIssuer = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1CompaniesCompanies_and_Roles = New Xceed.Grid.ColumnManagerCell()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.CompanyRoleDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.detailGridTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.DeleteCommand = Me.OleDbDeleteCommand1
        Me.OleDbDataAdapter1.InsertCommand = Me.OleDbInsertCommand1
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Companies_and_Roles", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CompanyID", "CompanyID"), New System.Data.Common.DataColumnMapping("CompanyRole", "CompanyRole")})})
        Me.OleDbDataAdapter1.UpdateCommand = Me.OleDbUpdateCommand1
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = "DELETE FROM Companies_and_Roles WHERE (CompanyID = ?) AND (CompanyRole = ?)"
        Me.OleDbDeleteCommand1.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyRole", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = resources.GetString("OleDbConnection1.ConnectionString")
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO Companies_and_Roles(CompanyID, CompanyRole) VALUES (?, ?)"
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, "CompanyID"), New System.Data.OleDb.OleDbParameter("CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, "CompanyRole")})
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT CompanyID, CompanyRole FROM Companies_and_Roles"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = "UPDATE Companies_and_Roles SET CompanyID = ?, CompanyRole = ? WHERE (CompanyID = ?) AND (CompanyRole = ?)"
        Me.OleDbUpdateCommand1.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, "CompanyID"), New System.Data.OleDb.OleDbParameter("CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, "CompanyRole"), New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyRole", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbDataAdapter2
        '
        Me.OleDbDataAdapter2.DeleteCommand = Me.OleDbDeleteCommand2
        Me.OleDbDataAdapter2.InsertCommand = Me.OleDbInsertCommand2
        Me.OleDbDataAdapter2.SelectCommand = Me.OleDbSelectCommand2
        Me.OleDbDataAdapter2.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Companies", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("ID", "ID"), New System.Data.Common.DataColumnMapping("CompanyName", "CompanyName"), New System.Data.Common.DataColumnMapping("IsIssuer", "IsIssuer")})})
        Me.OleDbDataAdapter2.UpdateCommand = Me.OleDbUpdateCommand2
        '
        'OleDbDeleteCommand2
        '
        Me.OleDbDeleteCommand2.CommandText = "DELETE FROM Companies WHERE (ID = ?) AND (CompanyName = ? OR ? IS NULL AND CompanyName IS NULL) AND (IsIssuer = ? OR ? IS NULL AND IsIssuer IS NULL)"
        Me.OleDbDeleteCommand2.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName1", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsIssuer", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsIssuer", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand2
        '
        Me.OleDbInsertCommand2.CommandText = "INSERT INTO Companies(ID, CompanyName, IsIssuer) VALUES (?, ?, ?)"
        Me.OleDbInsertCommand2.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("ID", System.Data.OleDb.OleDbType.VarWChar, 36, "ID"), New System.Data.OleDb.OleDbParameter("CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, "CompanyName"), New System.Data.OleDb.OleDbParameter("IsIssuer", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "IsIssuer")})
        '
        'OleDbSelectCommand2
        '
        Me.OleDbSelectCommand2.CommandText = "SELECT ID, CompanyName, IsIssuer FROM Companies"
        Me.OleDbSelectCommand2.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand2
        '
        Me.OleDbUpdateCommand2.CommandText = "UPDATE Companies SET ID = ?, CompanyName = ?, IsIssuer = ? WHERE (ID = ?) AND (CompanyName = ? OR ? IS NULL AND CompanyName IS NULL) AND (IsIssuer = ? OR ? IS NULL AND IsIssuer IS NULL)"
        Me.OleDbUpdateCommand2.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("ID", System.Data.OleDb.OleDbType.VarWChar, 36, "ID"), New System.Data.OleDb.OleDbParameter("CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, "CompanyName"), New System.Data.OleDb.OleDbParameter("IsIssuer", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "IsIssuer"), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName1", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyName", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsIssuer", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer1", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsIssuer", System.Data.DataRowVersion.Original, Nothing)})
        '
        'CompanyRoleDataSet1
        '
        Me.CompanyRoleDataSet1.DataSetName = "CompanyRoleDataSet"
        Me.CompanyRoleDataSet1.Locale = New System.Globalization.CultureInfo("en-GB")
        Me.CompanyRoleDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.Color.Transparent
        Me.pnlButtons.Controls.Add(Me.Panel2)
        Me.pnlButtons.Controls.Add(Me.Label1)
        Me.pnlButtons.Controls.Add(Me.Label2)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlButtons.Location = New System.Drawing.Point(0, 0)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Padding = New System.Windows.Forms.Padding(8)
        Me.pnlButtons.Size = New System.Drawing.Size(544, 152)
        Me.pnlButtons.TabIndex = 24
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.lnkAddressHelp)
        Me.Panel2.Location = New System.Drawing.Point(0, 120)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(536, 24)
        Me.Panel2.TabIndex = 21
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'lnkAddressHelp
        '
        Me.lnkAddressHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAddressHelp.Location = New System.Drawing.Point(24, 4)
        Me.lnkAddressHelp.Name = "lnkAddressHelp"
        Me.lnkAddressHelp.Size = New System.Drawing.Size(232, 16)
        Me.lnkAddressHelp.TabIndex = 18
        Me.lnkAddressHelp.TabStop = True
        Me.lnkAddressHelp.Text = "More about managing your address book"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(528, 128)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "This is your global address book."
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(528, 8)
        Me.Label2.TabIndex = 19
        '
        'cmdNewCompany
        '
        Me.cmdNewCompany.BackColor = System.Drawing.Color.White
        Me.cmdNewCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNewCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewCompany.Location = New System.Drawing.Point(19, 8)
        Me.cmdNewCompany.Name = "cmdNewCompany"
        Me.cmdNewCompany.Size = New System.Drawing.Size(104, 23)
        Me.cmdNewCompany.TabIndex = 15
        Me.cmdNewCompany.Text = "New company"
        Me.cmdNewCompany.UseVisualStyleBackColor = False
        '
        'cmdEditCompany
        '
        Me.cmdEditCompany.BackColor = System.Drawing.Color.White
        Me.cmdEditCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditCompany.Location = New System.Drawing.Point(136, 8)
        Me.cmdEditCompany.Name = "cmdEditCompany"
        Me.cmdEditCompany.Size = New System.Drawing.Size(104, 23)
        Me.cmdEditCompany.TabIndex = 14
        Me.cmdEditCompany.Text = "Edit company"
        Me.cmdEditCompany.UseVisualStyleBackColor = False
        '
        'cmdDeleteCompany
        '
        Me.cmdDeleteCompany.BackColor = System.Drawing.Color.White
        Me.cmdDeleteCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDeleteCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteCompany.Location = New System.Drawing.Point(253, 8)
        Me.cmdDeleteCompany.Name = "cmdDeleteCompany"
        Me.cmdDeleteCompany.Size = New System.Drawing.Size(104, 23)
        Me.cmdDeleteCompany.TabIndex = 16
        Me.cmdDeleteCompany.Text = "Delete company"
        Me.cmdDeleteCompany.UseVisualStyleBackColor = False
        '
        'GridControl1
        '
        Me.GridControl1.Columns.Add(Me.colID)
        Me.GridControl1.Columns.Add(Me.colCompanyName)
        Me.GridControl1.Columns.Add(Me.colIsIssuer)
        Me.GridControl1.Columns.Add(Me.colCompaniesCompanies_and_Roles)
        Me.GridControl1.DataMember = "Companies"
        Me.GridControl1.DataRowTemplate = Me.dataRowTemplate1
        Me.GridControl1.DataSource = Me.CompanyRoleDataSet1
        Me.GridControl1.DetailGridTemplates.Add(Me.detailGridTemplate1)
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridControl1.FixedHeaderRows.Add(Me.GroupByRow1)
        Me.GridControl1.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.GridControl1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridControl1.GridLineColor = System.Drawing.Color.Transparent
        Me.GridControl1.Location = New System.Drawing.Point(0, 152)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.ReadOnly = True
        Me.GridControl1.RowSelectorPane.Visible = False
        Me.GridControl1.ScrollBars = CType(3, Xceed.Grid.GridScrollBars)
        Me.GridControl1.Size = New System.Drawing.Size(544, 273)
        Me.GridControl1.TabIndex = 27
        Me.GridControl1.UIStyle = CType(1, Xceed.UI.UIStyle)
        '
        'colID
        '
        Me.colID.Title = "ID"
        Me.colID.Visible = False
        Me.colID.VisibleIndex = 0
        Me.colID.Initialize("ID")
        '
        'colCompanyName
        '
        Me.colCompanyName.SortDirection = CType(0, Xceed.Grid.SortDirection)
        Me.colCompanyName.Title = "Company name / role"
        Me.colCompanyName.VisibleIndex = 1
        Me.colCompanyName.Width = 537
        Me.colCompanyName.Initialize("CompanyName")
        '
        'colIsIssuer
        '
        Me.colIsIssuer.Title = "IsIssuer"
        Me.colIsIssuer.Visible = False
        Me.colIsIssuer.VisibleIndex = 2
        Me.colIsIssuer.WordWrap = True
        Me.colIsIssuer.Initialize("IsIssuer")
        '
        'colCompaniesCompanies_and_Roles
        '
        Me.colCompaniesCompanies_and_Roles.Title = "CompaniesCompanies_and_Roles"
        Me.colCompaniesCompanies_and_Roles.Visible = False
        Me.colCompaniesCompanies_and_Roles.VisibleIndex = 3
        Me.colCompaniesCompanies_and_Roles.Initialize("CompaniesCompanies_and_Roles")
        '
        'dataRowTemplate1
        '
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1ID)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1CompanyName)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1IsIssuer)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1CompaniesCompanies_and_Roles)
        Me.celldataRowTemplate1ID.Initialize("ID")
        Me.celldataRowTemplate1CompanyName.Initialize("CompanyName")
        Me.celldataRowTemplate1IsIssuer.Initialize("IsIssuer")
        Me.celldataRowTemplate1CompaniesCompanies_and_Roles.Initialize("CompaniesCompanies_and_Roles")
        '
        'detailGridTemplate1
        '
        Me.detailGridTemplate1.Collapsed = True
        Me.detailGridTemplate1.Columns.Add(Me.colCompanyID)
        Me.detailGridTemplate1.Columns.Add(Me.colCompanyRole)
        Me.detailGridTemplate1.DataMember = "Companies.CompaniesCompanies_and_Roles"
        Me.detailGridTemplate1.DataRowTemplate = Me.dataRowTemplate2
        Me.detailGridTemplate1.DataSource = Me.CompanyRoleDataSet1
        Me.detailGridTemplate1.HeaderRows.Add(Me.ColumnManagerRow2)
        Me.detailGridTemplate1.Title = "Roles"
        '
        'colCompanyID
        '
        Me.colCompanyID.Title = "CompanyID"
        Me.colCompanyID.Visible = False
        Me.colCompanyID.VisibleIndex = 0
        Me.colCompanyID.Initialize("CompanyID")
        '
        'colCompanyRole
        '
        Me.colCompanyRole.Title = "CompanyRole"
        Me.colCompanyRole.VisibleIndex = 1
        Me.colCompanyRole.Width = 300
        Me.colCompanyRole.Initialize("CompanyRole")
        '
        'dataRowTemplate2
        '
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2CompanyID)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2CompanyRole)
        Me.celldataRowTemplate2CompanyID.Initialize("CompanyID")
        Me.celldataRowTemplate2CompanyRole.Initialize("CompanyRole")
        '
        'ColumnManagerRow2
        '
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2CompanyID)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2CompanyRole)
        Me.ColumnManagerRow2.Visible = False
        Me.cellColumnManagerRow2CompanyID.Initialize("CompanyID")
        Me.cellColumnManagerRow2CompanyRole.Initialize("CompanyRole")
        '
        'GroupByRow1
        '
        Me.GroupByRow1.Visible = False
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1ID)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1CompanyName)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1IsIssuer)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1CompaniesCompanies_and_Roles)
        Me.cellColumnManagerRow1ID.Initialize("ID")
        Me.cellColumnManagerRow1CompanyName.Initialize("CompanyName")
        Me.cellColumnManagerRow1IsIssuer.Initialize("IsIssuer")
        Me.cellColumnManagerRow1CompaniesCompanies_and_Roles.Initialize("CompaniesCompanies_and_Roles")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Controls.Add(Me.cmdDeleteCompany)
        Me.Panel1.Controls.Add(Me.cmdEditCompany)
        Me.Panel1.Controls.Add(Me.cmdNewCompany)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 427)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(544, 43)
        Me.Panel1.TabIndex = 28
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(419, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 21)
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(445, 10)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 23)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'frmAddressBook
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(544, 470)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.pnlButtons)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(352, 200)
        Me.Name = "frmAddressBook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Address Book"
        CType(Me.CompanyRoleDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.detailGridTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
