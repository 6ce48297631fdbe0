<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAddressBook
    Inherits SynoNia.ExpandingPanel

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAddressBook))
        Me.TB_AddressBookTools1 = New SynoNia.TB_AddressBookTools()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.mnuAdd = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuNew = New System.Windows.Forms.MenuItem()
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection()
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDataAdapter2 = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.CompanyRoleDataSet1 = New CompanyRoleDataSet()
        Me.celldataRowTemplate1Column1 = New Xceed.Grid.DataCell()
        Me.cellDataRowColumn1 = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1CompanyID = New Xceed.Grid.DataCell()
        Me.colCompanyRole = New Xceed.Grid.DataBoundColumn()
        Me.cellDataRowColumn11 = New Xceed.Grid.DataCell()
        Me.AddressBookGrid = New Xceed.Grid.GridControl()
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
        Me.colCompanyRole1 = New Xceed.Grid.DataBoundColumn()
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
        Me.pnlMain.SuspendLayout()
        CType(Me.CompanyRoleDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressBookGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.detailGridTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.AddressBookGrid)
        Me.pnlMain.Size = New System.Drawing.Size(658, 343)
        Me.pnlMain.Controls.SetChildIndex(Me.AddressBookGrid, 0)
        '
        'TB_AddressBookTools1
        '
        Me.TB_AddressBookTools1.BackColor = System.Drawing.Color.FromArgb(255, 248, 223)
        Me.TB_AddressBookTools1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_AddressBookTools1.Location = New System.Drawing.Point(2, 2)
        Me.TB_AddressBookTools1.Name = "TB_AddressBookTools1"
        Me.TB_AddressBookTools1.Size = New System.Drawing.Size(652, 22)
        Me.TB_AddressBookTools1.TabIndex = 0
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAdd, Me.MenuItem2, Me.mnuEdit, Me.mnuDelete, Me.MenuItem3, Me.mnuNew})
        '
        'mnuAdd
        '
        Me.mnuAdd.Index = 0
        Me.mnuAdd.Text = "Add"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 2
        Me.mnuEdit.Text = "Edit"
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 3
        Me.mnuDelete.Text = "Delete"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.Text = "-"
        '
        'mnuNew
        '
        Me.mnuNew.Index = 5
        Me.mnuNew.Text = "New"
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT CompanyID, CompanyRole FROM Companies_and_Roles"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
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
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = "UPDATE Companies_and_Roles SET CompanyID = ?, CompanyRole = ? WHERE (CompanyID = ?) AND (CompanyRole = ?)"
        Me.OleDbUpdateCommand1.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, "CompanyID"), New System.Data.OleDb.OleDbParameter("CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, "CompanyRole"), New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyRole", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = "DELETE FROM Companies_and_Roles WHERE (CompanyID = ?) AND (CompanyRole = ?)"
        Me.OleDbDeleteCommand1.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CompanyRole", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.DeleteCommand = Me.OleDbDeleteCommand1
        Me.OleDbDataAdapter1.InsertCommand = Me.OleDbInsertCommand1
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Companies_and_Roles", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CompanyID", "CompanyID"), New System.Data.Common.DataColumnMapping("CompanyRole", "CompanyRole")})})
        Me.OleDbDataAdapter1.UpdateCommand = Me.OleDbUpdateCommand1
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
        'colCompanyRole
        '
        Me.colCompanyRole.SortDirection = Xceed.Grid.SortDirection.None
        Me.colCompanyRole.Title = "CompanyRole"
        Me.colCompanyRole.VisibleIndex = 1
        Me.colCompanyRole.Initialize("CompanyRole")
        '
        'AddressBookGrid
        '
        Me.AddressBookGrid.Columns.Add(Me.colID)
        Me.AddressBookGrid.Columns.Add(Me.colCompanyName)
        Me.AddressBookGrid.Columns.Add(Me.colIsIssuer)
        Me.AddressBookGrid.Columns.Add(Me.colCompaniesCompanies_and_Roles)
        Me.AddressBookGrid.DataMember = "Companies"
        Me.AddressBookGrid.DataRowTemplate = Me.dataRowTemplate1
        Me.AddressBookGrid.DataSource = Me.CompanyRoleDataSet1
        Me.AddressBookGrid.DetailGridTemplates.Add(Me.detailGridTemplate1)
        Me.AddressBookGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AddressBookGrid.FixedHeaderRows.Add(Me.GroupByRow1)
        Me.AddressBookGrid.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.AddressBookGrid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressBookGrid.GridLineColor = System.Drawing.Color.Transparent
        Me.AddressBookGrid.Location = New System.Drawing.Point(2, 2)
        Me.AddressBookGrid.Name = "AddressBookGrid"
        Me.AddressBookGrid.RowSelectorPane.Visible = False
        Me.AddressBookGrid.ShowTreeLines = False
        Me.AddressBookGrid.Size = New System.Drawing.Size(654, 333)
        Me.AddressBookGrid.TabIndex = 2
        Me.AddressBookGrid.UIStyle = Xceed.UI.UIStyle.System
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
        Me.colCompanyName.Title = "CompanyName"
        Me.colCompanyName.VisibleIndex = 1
        Me.colCompanyName.Initialize("CompanyName")
        '
        'colIsIssuer
        '
        Me.colIsIssuer.Title = "IsIssuer"
        Me.colIsIssuer.VisibleIndex = 2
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
        Me.detailGridTemplate1.Columns.Add(Me.colCompanyRole1)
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
        'colCompanyRole1
        '
        Me.colCompanyRole1.Title = "CompanyRole"
        Me.colCompanyRole1.VisibleIndex = 1
        Me.colCompanyRole1.Initialize("CompanyRole")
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
        Me.ColumnManagerRow2.AllowColumnReorder = False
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
        Me.ColumnManagerRow1.AllowColumnReorder = False
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1ID)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1CompanyName)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1IsIssuer)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1CompaniesCompanies_and_Roles)
        Me.cellColumnManagerRow1ID.Initialize("ID")
        Me.cellColumnManagerRow1CompanyName.Initialize("CompanyName")
        Me.cellColumnManagerRow1IsIssuer.Initialize("IsIssuer")
        Me.cellColumnManagerRow1CompaniesCompanies_and_Roles.Initialize("CompaniesCompanies_and_Roles")
        '
        'ucAddressBook
        '
        Me.Name = "ucAddressBook"
        Me.Size = New System.Drawing.Size(672, 392)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.CompanyRoleDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressBookGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.detailGridTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TB_AddressBookTools1 As SynoNia.TB_AddressBookTools
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDataAdapter2 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents CompanyRoleDataSet1 As CompanyRoleDataSet
    Friend WithEvents celldataRowTemplate1Column1 As Xceed.Grid.DataCell
    Friend WithEvents cellDataRowColumn1 As Xceed.Grid.DataCell
    Friend WithEvents celldataRowTemplate1CompanyID As Xceed.Grid.DataCell
    Friend WithEvents colCompanyRole As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellDataRowColumn11 As Xceed.Grid.DataCell
    Friend WithEvents GroupByRow1 As Xceed.Grid.GroupByRow
    Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Friend WithEvents detailGridTemplate1 As Xceed.Grid.DetailGrid
    Friend WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Friend WithEvents AddressBookGrid As Xceed.Grid.GridControl
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents colID As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1ID As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1ID As Xceed.Grid.DataCell
    Friend WithEvents colCompanyName As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1CompanyName As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1CompanyName As Xceed.Grid.DataCell
    Friend WithEvents colIsIssuer As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1IsIssuer As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1IsIssuer As Xceed.Grid.DataCell
    Friend WithEvents colCompaniesCompanies_and_Roles As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1CompaniesCompanies_and_Roles As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1CompaniesCompanies_and_Roles As Xceed.Grid.DataCell
    Friend WithEvents colCompanyID As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2CompanyID As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate2CompanyID As Xceed.Grid.DataCell
    Friend WithEvents colCompanyRole1 As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2CompanyRole As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate2CompanyRole As Xceed.Grid.DataCell

End Class
