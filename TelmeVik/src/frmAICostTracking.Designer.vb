Imports CAFgenConsts.modPublicValues
Partial Class frmAICostTracking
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAICostTracking))
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection()
        Me.FormsInProjectAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lnkCostTrackingHelp = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.GridControl1 = New Xceed.Grid.GridControl()
        Me.colDateCreated = New Xceed.Grid.DataBoundColumn()
        Me.colFormCode = New Xceed.Grid.DataBoundColumn()
        Me.colFormNo = New Xceed.Grid.DataBoundColumn()
        Me.colFormRef = New Xceed.Grid.DataBoundColumn()
        Me.colFormStatus = New Xceed.Grid.DataBoundColumn()
        Me.colFormTitle = New Xceed.Grid.DataBoundColumn()
        Me.colProjectID = New Xceed.Grid.DataBoundColumn()
        Me.colProjects_and_FormsItems = New Xceed.Grid.DataBoundColumn()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.celldataRowTemplate1DateCreated = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1FormCode = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1FormNo = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1FormRef = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1FormStatus = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1FormTitle = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1ProjectID = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate1Projects_and_FormsItems = New Xceed.Grid.DataCell()
        Me.AiCosting1 = New CAFProjectStore.AICostTracking()
        Me.detailGridTemplate1 = New Xceed.Grid.DetailGrid()
        Me.colFormRef1 = New Xceed.Grid.DataBoundColumn()
        Me.colProjectID1 = New Xceed.Grid.DataBoundColumn()
        Me.colNumber = New Xceed.Grid.DataBoundColumn()
        Me.colTitle = New Xceed.Grid.DataBoundColumn()
        Me.colDescription = New Xceed.Grid.DataBoundColumn()
        Me.colAddition = New Xceed.Grid.DataBoundColumn()
        Me.colOmission = New Xceed.Grid.DataBoundColumn()
        Me.colOmitEstimated = New Xceed.Grid.DataBoundColumn()
        Me.colOmitClaimed = New Xceed.Grid.DataBoundColumn()
        Me.colOmitAgreed = New Xceed.Grid.DataBoundColumn()
        Me.colAddEstimated = New Xceed.Grid.DataBoundColumn()
        Me.colAddClaimed = New Xceed.Grid.DataBoundColumn()
        Me.colAddAgreed = New Xceed.Grid.DataBoundColumn()
        Me.colTitleHTML = New Xceed.Grid.DataBoundColumn()
        Me.colDescriptionHTML = New Xceed.Grid.DataBoundColumn()
        Me.colType = New Xceed.Grid.DataBoundColumn()
        Me.dataRowTemplate2 = New Xceed.Grid.DataRow()
        Me.celldataRowTemplate2FormRef = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2ProjectID = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2Number = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2Title = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2Description = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2Addition = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2Omission = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2OmitEstimated = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2OmitClaimed = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2OmitAgreed = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2AddEstimated = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2AddClaimed = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2AddAgreed = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2TitleHTML = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2DescriptionHTML = New Xceed.Grid.DataCell()
        Me.celldataRowTemplate2Type = New Xceed.Grid.DataCell()
        Me.ValueRow1 = New Xceed.Grid.ValueRow()
        Me.cellValueRow1FormRef = New Xceed.Grid.ValueCell()
        Me.cellValueRow1ProjectID = New Xceed.Grid.ValueCell()
        Me.cellValueRow1Number = New Xceed.Grid.ValueCell()
        Me.cellValueRow1Title = New Xceed.Grid.ValueCell()
        Me.cellValueRow1Description = New Xceed.Grid.ValueCell()
        Me.cellValueRow1Addition = New Xceed.Grid.ValueCell()
        Me.cellValueRow1Omission = New Xceed.Grid.ValueCell()
        Me.cellValueRow1OmitEstimated = New Xceed.Grid.ValueCell()
        Me.cellValueRow1OmitClaimed = New Xceed.Grid.ValueCell()
        Me.cellValueRow1OmitAgreed = New Xceed.Grid.ValueCell()
        Me.cellValueRow1AddEstimated = New Xceed.Grid.ValueCell()
        Me.cellValueRow1AddClaimed = New Xceed.Grid.ValueCell()
        Me.cellValueRow1AddAgreed = New Xceed.Grid.ValueCell()
        Me.cellValueRow1TitleHTML = New Xceed.Grid.ValueCell()
        Me.cellValueRow1DescriptionHTML = New Xceed.Grid.ValueCell()
        Me.cellValueRow1Type = New Xceed.Grid.ValueCell()
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow()
        Me.cellColumnManagerRow2FormRef = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2ProjectID = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2Number = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2Title = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2Description = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2Addition = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2Omission = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2OmitEstimated = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2OmitClaimed = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2OmitAgreed = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2AddEstimated = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2AddClaimed = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2AddAgreed = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2TitleHTML = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2DescriptionHTML = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow2Type = New Xceed.Grid.ColumnManagerCell()
        Me.GroupByRow1 = New Xceed.Grid.GroupByRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.cellColumnManagerRow1DateCreated = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1FormCode = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1FormNo = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1FormRef = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1FormStatus = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1FormTitle = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1ProjectID = New Xceed.Grid.ColumnManagerCell()
        Me.cellColumnManagerRow1Projects_and_FormsItems = New Xceed.Grid.ColumnManagerCell()
        Me.wbCostTracking = New System.Windows.Forms.WebBrowser()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrid.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AiCosting1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.detailGridTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValueRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = resources.GetString("OleDbConnection1.ConnectionString")
        '
        'FormsInProjectAdapter
        '
        Me.FormsInProjectAdapter.DeleteCommand = Me.OleDbDeleteCommand1
        Me.FormsInProjectAdapter.InsertCommand = Me.OleDbInsertCommand1
        Me.FormsInProjectAdapter.SelectCommand = Me.OleDbSelectCommand1
        Me.FormsInProjectAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Projects_and_Forms", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("DateCreated", "DateCreated"), New System.Data.Common.DataColumnMapping("FormCode", "FormCode"), New System.Data.Common.DataColumnMapping("FormNo", "FormNo"), New System.Data.Common.DataColumnMapping("FormRef", "FormRef"), New System.Data.Common.DataColumnMapping("FormStatus", "FormStatus"), New System.Data.Common.DataColumnMapping("FormTitle", "FormTitle"), New System.Data.Common.DataColumnMapping("ProjectID", "ProjectID")})})
        Me.FormsInProjectAdapter.UpdateCommand = Me.OleDbUpdateCommand1
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = resources.GetString("OleDbDeleteCommand1.CommandText")
        Me.OleDbDeleteCommand1.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProjectID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormCode", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormCode", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormNo", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormNo", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormStatus", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormStatus", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle1", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO Projects_and_Forms(DateCreated, FormCode, FormNo, FormRef, FormStatus" & _
        ", FormTitle, ProjectID) VALUES (?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, "DateCreated"), New System.Data.OleDb.OleDbParameter("FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, "FormCode"), New System.Data.OleDb.OleDbParameter("FormNo", System.Data.OleDb.OleDbType.[Integer], 0, "FormNo"), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, "FormRef"), New System.Data.OleDb.OleDbParameter("FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, "FormStatus"), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, "FormTitle"), New System.Data.OleDb.OleDbParameter("ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, "ProjectID")})
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT DateCreated, FormCode, FormNo, FormRef, FormStatus, FormTitle, ProjectID F" & _
        "ROM Projects_and_Forms WHERE (ProjectID = ?) AND (FormTitle = 'Architects Instru" & _
        "ction')"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, "ProjectID")})
        '
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = resources.GetString("OleDbUpdateCommand1.CommandText")
        Me.OleDbUpdateCommand1.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, "DateCreated"), New System.Data.OleDb.OleDbParameter("FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, "FormCode"), New System.Data.OleDb.OleDbParameter("FormNo", System.Data.OleDb.OleDbType.[Integer], 0, "FormNo"), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, "FormRef"), New System.Data.OleDb.OleDbParameter("FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, "FormStatus"), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, "FormTitle"), New System.Data.OleDb.OleDbParameter("ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, "ProjectID"), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProjectID", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormCode", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormCode", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormNo", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormNo", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormStatus", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormStatus", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle1", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing)})
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 312)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(18, 12, 18, 18)
        Me.Panel2.Size = New System.Drawing.Size(858, 54)
        Me.Panel2.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdReport)
        Me.Panel1.Controls.Add(Me.cmdOK)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdApply)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(18, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(822, 24)
        Me.Panel1.TabIndex = 23
        '
        'cmdReport
        '
        Me.cmdReport.BackColor = System.Drawing.Color.White
        Me.cmdReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReport.Location = New System.Drawing.Point(0, 0)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(146, 24)
        Me.cmdReport.TabIndex = 20
        Me.cmdReport.Text = "Job Cost Tracking Report"
        Me.cmdReport.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.White
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(570, 0)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.TabIndex = 18
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(656, 0)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.Color.White
        Me.cmdApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(742, 0)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(80, 24)
        Me.cmdApply.TabIndex = 16
        Me.cmdApply.Text = "Apply"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.lnkCostTrackingHelp)
        Me.pnlTop.Controls.Add(Me.PictureBox1)
        Me.pnlTop.Controls.Add(Me.lblHeading)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(16, 15, 0, 0)
        Me.pnlTop.Size = New System.Drawing.Size(858, 56)
        Me.pnlTop.TabIndex = 6
        '
        'lnkCostTrackingHelp
        '
        Me.lnkCostTrackingHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCostTrackingHelp.Location = New System.Drawing.Point(36, 35)
        Me.lnkCostTrackingHelp.Name = "lnkCostTrackingHelp"
        Me.lnkCostTrackingHelp.Size = New System.Drawing.Size(240, 16)
        Me.lnkCostTrackingHelp.TabIndex = 2
        Me.lnkCostTrackingHelp.TabStop = True
        Me.lnkCostTrackingHelp.Text = "More about instruction items cost tracking"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(18, 35)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblHeading
        '
        Me.lblHeading.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeading.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(16, 15)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(842, 16)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Use the table below to manage cost tracking for all your Contract Administrator/A" & _
        "rchitects Instructions items on the job."
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.GridControl1)
        Me.pnlGrid.Controls.Add(Me.wbCostTracking)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 56)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Padding = New System.Windows.Forms.Padding(18, 0, 18, 0)
        Me.pnlGrid.Size = New System.Drawing.Size(858, 256)
        Me.pnlGrid.TabIndex = 7
        '
        'GridControl1
        '
        Me.GridControl1.AllowCellNavigation = False
        Me.GridControl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridControl1.Columns.Add(Me.colDateCreated)
        Me.GridControl1.Columns.Add(Me.colFormCode)
        Me.GridControl1.Columns.Add(Me.colFormNo)
        Me.GridControl1.Columns.Add(Me.colFormRef)
        Me.GridControl1.Columns.Add(Me.colFormStatus)
        Me.GridControl1.Columns.Add(Me.colFormTitle)
        Me.GridControl1.Columns.Add(Me.colProjectID)
        Me.GridControl1.Columns.Add(Me.colProjects_and_FormsItems)
        Me.GridControl1.DataMember = "Projects_and_Forms"
        Me.GridControl1.DataRowTemplate = Me.dataRowTemplate1
        Me.GridControl1.DataSource = Me.AiCosting1
        Me.GridControl1.DetailGridTemplates.Add(Me.detailGridTemplate1)
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.FixedHeaderRows.Add(Me.GroupByRow1)
        Me.GridControl1.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.GridControl1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridControl1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.GridControl1.Location = New System.Drawing.Point(18, 0)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RowSelectorPane.Visible = False
        Me.GridControl1.RowSelectorPane.Width = 17
        Me.GridControl1.Size = New System.Drawing.Size(822, 256)
        Me.GridControl1.SortedColumns.AddRange(New Xceed.Grid.Column() {Me.colFormNo})
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.UIStyle = Xceed.UI.UIStyle.System
        '
        'colDateCreated
        '
        Me.colDateCreated.FormatSpecifier = "D"
        Me.colDateCreated.SortDirection = Xceed.Grid.SortDirection.Ascending
        Me.colDateCreated.Title = "Created date"
        Me.colDateCreated.VisibleIndex = 3
        Me.colDateCreated.Width = 144
        Me.colDateCreated.Initialize("DateCreated")
        '
        'colFormCode
        '
        Me.colFormCode.SortDirection = Xceed.Grid.SortDirection.Ascending
        Me.colFormCode.Title = "FormCode"
        Me.colFormCode.Visible = False
        Me.colFormCode.VisibleIndex = 4
        Me.colFormCode.Initialize("FormCode")
        '
        'colFormNo
        '
        Me.colFormNo.SortDirection = Xceed.Grid.SortDirection.Descending
        Me.colFormNo.Title = "Number"
        Me.colFormNo.VisibleIndex = 2
        Me.colFormNo.Initialize("FormNo")
        '
        'colFormRef
        '
        Me.colFormRef.SortDirection = Xceed.Grid.SortDirection.Ascending
        Me.colFormRef.Title = "FormRef"
        Me.colFormRef.Visible = False
        Me.colFormRef.VisibleIndex = 5
        Me.colFormRef.Initialize("FormRef")
        '
        'colFormStatus
        '
        Me.colFormStatus.SortDirection = Xceed.Grid.SortDirection.Ascending
        Me.colFormStatus.Title = "Status"
        Me.colFormStatus.VisibleIndex = 1
        Me.colFormStatus.Width = 60
        Me.colFormStatus.Initialize("FormStatus")
        '
        'colFormTitle
        '
        Me.colFormTitle.SortDirection = Xceed.Grid.SortDirection.Ascending
        Me.colFormTitle.Title = "Form title"
        Me.colFormTitle.VisibleIndex = 0
        Me.colFormTitle.Width = 190
        Me.colFormTitle.Initialize("FormTitle")
        '
        'colProjectID
        '
        Me.colProjectID.SortDirection = Xceed.Grid.SortDirection.Ascending
        Me.colProjectID.Title = "ProjectID"
        Me.colProjectID.Visible = False
        Me.colProjectID.VisibleIndex = 6
        Me.colProjectID.Initialize("ProjectID")
        '
        'colProjects_and_FormsItems
        '
        Me.colProjects_and_FormsItems.SortDirection = Xceed.Grid.SortDirection.Ascending
        Me.colProjects_and_FormsItems.Title = "Projects_and_FormsItems"
        Me.colProjects_and_FormsItems.Visible = False
        Me.colProjects_and_FormsItems.VisibleIndex = 7
        Me.colProjects_and_FormsItems.Initialize("Projects_and_FormsItems")
        '
        'dataRowTemplate1
        '
        Me.dataRowTemplate1.AllowCellNavigation = False
        Me.dataRowTemplate1.BackColor = System.Drawing.Color.White
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1DateCreated)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1FormCode)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1FormNo)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1FormRef)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1FormStatus)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1FormTitle)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1ProjectID)
        Me.dataRowTemplate1.Cells.Add(Me.celldataRowTemplate1Projects_and_FormsItems)
        Me.dataRowTemplate1.ReadOnly = True
        Me.dataRowTemplate1.ShowPlusMinus = Xceed.Grid.ShowPlusMinus.Auto
        '
        'celldataRowTemplate1DateCreated
        '
        Me.celldataRowTemplate1DateCreated.FormatSpecifier = "D"
        Me.celldataRowTemplate1DateCreated.Initialize("DateCreated")
        '
        'celldataRowTemplate1FormCode
        '
        Me.celldataRowTemplate1FormCode.Initialize("FormCode")
        '
        'celldataRowTemplate1FormNo
        '
        Me.celldataRowTemplate1FormNo.Initialize("FormNo")
        '
        'celldataRowTemplate1FormRef
        '
        Me.celldataRowTemplate1FormRef.Initialize("FormRef")
        '
        'celldataRowTemplate1FormStatus
        '
        Me.celldataRowTemplate1FormStatus.Initialize("FormStatus")
        '
        'celldataRowTemplate1FormTitle
        '
        Me.celldataRowTemplate1FormTitle.Initialize("FormTitle")
        '
        'celldataRowTemplate1ProjectID
        '
        Me.celldataRowTemplate1ProjectID.Initialize("ProjectID")
        '
        'celldataRowTemplate1Projects_and_FormsItems
        '
        Me.celldataRowTemplate1Projects_and_FormsItems.Initialize("Projects_and_FormsItems")
        '
        'AiCosting1
        '
        Me.AiCosting1.DataSetName = "AICosting"
        Me.AiCosting1.Locale = New System.Globalization.CultureInfo("en-GB")
        Me.AiCosting1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'detailGridTemplate1
        '
        Me.detailGridTemplate1.BackColor = System.Drawing.Color.White
        Me.detailGridTemplate1.Columns.Add(Me.colFormRef1)
        Me.detailGridTemplate1.Columns.Add(Me.colProjectID1)
        Me.detailGridTemplate1.Columns.Add(Me.colNumber)
        Me.detailGridTemplate1.Columns.Add(Me.colTitle)
        Me.detailGridTemplate1.Columns.Add(Me.colDescription)
        Me.detailGridTemplate1.Columns.Add(Me.colAddition)
        Me.detailGridTemplate1.Columns.Add(Me.colOmission)
        Me.detailGridTemplate1.Columns.Add(Me.colOmitEstimated)
        Me.detailGridTemplate1.Columns.Add(Me.colOmitClaimed)
        Me.detailGridTemplate1.Columns.Add(Me.colOmitAgreed)
        Me.detailGridTemplate1.Columns.Add(Me.colAddEstimated)
        Me.detailGridTemplate1.Columns.Add(Me.colAddClaimed)
        Me.detailGridTemplate1.Columns.Add(Me.colAddAgreed)
        Me.detailGridTemplate1.Columns.Add(Me.colTitleHTML)
        Me.detailGridTemplate1.Columns.Add(Me.colDescriptionHTML)
        Me.detailGridTemplate1.Columns.Add(Me.colType)
        Me.detailGridTemplate1.DataMember = "Projects_and_Forms.Projects_and_FormsItems"
        Me.detailGridTemplate1.DataRowTemplate = Me.dataRowTemplate2
        Me.detailGridTemplate1.DataSource = Me.AiCosting1
        Me.detailGridTemplate1.HeaderRows.Add(Me.ValueRow1)
        Me.detailGridTemplate1.HeaderRows.Add(Me.ColumnManagerRow2)
        Me.detailGridTemplate1.SideMargin.BackColor = System.Drawing.Color.White
        Me.detailGridTemplate1.SideMargin.Width = 6
        Me.detailGridTemplate1.Title = "Items"
        '
        'colFormRef1
        '
        Me.colFormRef1.Title = "FormRef"
        Me.colFormRef1.Visible = False
        Me.colFormRef1.VisibleIndex = 0
        Me.colFormRef1.Initialize("FormRef")
        '
        'colProjectID1
        '
        Me.colProjectID1.Title = "ProjectID"
        Me.colProjectID1.Visible = False
        Me.colProjectID1.VisibleIndex = 1
        Me.colProjectID1.Initialize("ProjectID")
        '
        'colNumber
        '
        Me.colNumber.Title = "Number"
        Me.colNumber.VisibleIndex = 2
        Me.colNumber.Width = 46
        Me.colNumber.Initialize("Number")
        '
        'colTitle
        '
        Me.colTitle.Title = "Title"
        Me.colTitle.VisibleIndex = 3
        Me.colTitle.Width = 95
        Me.colTitle.Initialize("Title")
        '
        'colDescription
        '
        Me.colDescription.Title = "Description"
        Me.colDescription.VisibleIndex = 5
        Me.colDescription.Width = 200
        Me.colDescription.Initialize("Description")
        '
        'colAddition
        '
        Me.colAddition.Title = "Addition"
        Me.colAddition.Visible = False
        Me.colAddition.VisibleIndex = 6
        Me.colAddition.Initialize("Addition")
        '
        'colOmission
        '
        Me.colOmission.Title = "Omission"
        Me.colOmission.Visible = False
        Me.colOmission.VisibleIndex = 7
        Me.colOmission.Initialize("Omission")
        '
        'colOmitEstimated
        '
        Me.colOmitEstimated.Title = "Estimated"
        Me.colOmitEstimated.VisibleIndex = 8
        Me.colOmitEstimated.Width = 60
        Me.colOmitEstimated.Initialize("OmitEstimated")
        '
        'colOmitClaimed
        '
        Me.colOmitClaimed.Title = "Claimed"
        Me.colOmitClaimed.VisibleIndex = 9
        Me.colOmitClaimed.Width = 60
        Me.colOmitClaimed.Initialize("OmitClaimed")
        '
        'colOmitAgreed
        '
        Me.colOmitAgreed.Title = "Agreed"
        Me.colOmitAgreed.VisibleIndex = 10
        Me.colOmitAgreed.Width = 60
        Me.colOmitAgreed.Initialize("OmitAgreed")
        '
        'colAddEstimated
        '
        Me.colAddEstimated.Title = "Estimated"
        Me.colAddEstimated.VisibleIndex = 11
        Me.colAddEstimated.Width = 60
        Me.colAddEstimated.Initialize("AddEstimated")
        '
        'colAddClaimed
        '
        Me.colAddClaimed.Title = "Claimed"
        Me.colAddClaimed.VisibleIndex = 12
        Me.colAddClaimed.Width = 60
        Me.colAddClaimed.Initialize("AddClaimed")
        '
        'colAddAgreed
        '
        Me.colAddAgreed.Title = "Agreed"
        Me.colAddAgreed.VisibleIndex = 13
        Me.colAddAgreed.Width = 60
        Me.colAddAgreed.Initialize("AddAgreed")
        '
        'colTitleHTML
        '
        Me.colTitleHTML.Title = "TitleHTML"
        Me.colTitleHTML.Visible = False
        Me.colTitleHTML.VisibleIndex = 14
        Me.colTitleHTML.Initialize("TitleHTML")
        '
        'colDescriptionHTML
        '
        Me.colDescriptionHTML.Title = "DescriptionHTML"
        Me.colDescriptionHTML.Visible = False
        Me.colDescriptionHTML.VisibleIndex = 15
        Me.colDescriptionHTML.Initialize("DescriptionHTML")
        '
        'colType
        '
        Me.colType.ReadOnly = True
        Me.colType.Title = "Type"
        Me.colType.VisibleIndex = 4
        Me.colType.Width = 95
        Me.colType.Initialize("Type")
        '
        'dataRowTemplate2
        '
        Me.dataRowTemplate2.AllowCellNavigation = False
        Me.dataRowTemplate2.BackColor = System.Drawing.Color.White
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2FormRef)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2ProjectID)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2Number)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2Title)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2Description)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2Addition)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2Omission)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2OmitEstimated)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2OmitClaimed)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2OmitAgreed)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2AddEstimated)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2AddClaimed)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2AddAgreed)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2TitleHTML)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2DescriptionHTML)
        Me.dataRowTemplate2.Cells.Add(Me.celldataRowTemplate2Type)
        Me.celldataRowTemplate2FormRef.Initialize("FormRef")
        Me.celldataRowTemplate2ProjectID.Initialize("ProjectID")
        Me.celldataRowTemplate2Number.ReadOnly = True
        Me.celldataRowTemplate2Number.Initialize("Number")
        Me.celldataRowTemplate2Title.ReadOnly = True
        Me.celldataRowTemplate2Title.Initialize("Title")
        Me.celldataRowTemplate2Description.ReadOnly = True
        Me.celldataRowTemplate2Description.Initialize("Description")
        Me.celldataRowTemplate2Addition.Initialize("Addition")
        Me.celldataRowTemplate2Omission.Initialize("Omission")
        Me.celldataRowTemplate2OmitEstimated.FormatSpecifier = "n"
        Me.celldataRowTemplate2OmitEstimated.Initialize("OmitEstimated")
        Me.celldataRowTemplate2OmitClaimed.FormatSpecifier = "n"
        Me.celldataRowTemplate2OmitClaimed.Initialize("OmitClaimed")
        Me.celldataRowTemplate2OmitAgreed.FormatSpecifier = "n"
        Me.celldataRowTemplate2OmitAgreed.Initialize("OmitAgreed")
        Me.celldataRowTemplate2AddEstimated.FormatSpecifier = "n"
        Me.celldataRowTemplate2AddEstimated.Initialize("AddEstimated")
        Me.celldataRowTemplate2AddClaimed.FormatSpecifier = "n"
        Me.celldataRowTemplate2AddClaimed.Initialize("AddClaimed")
        Me.celldataRowTemplate2AddAgreed.FormatSpecifier = "n"
        Me.celldataRowTemplate2AddAgreed.Initialize("AddAgreed")
        Me.celldataRowTemplate2TitleHTML.Initialize("TitleHTML")
        Me.celldataRowTemplate2DescriptionHTML.Initialize("DescriptionHTML")
        Me.celldataRowTemplate2Type.Initialize("Type")
        '
        'ValueRow1
        '
        Me.ValueRow1.CanBeCurrent = False
        Me.ValueRow1.Cells.Add(Me.cellValueRow1FormRef)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1ProjectID)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1Number)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1Title)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1Description)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1Addition)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1Omission)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1OmitEstimated)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1OmitClaimed)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1OmitAgreed)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1AddEstimated)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1AddClaimed)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1AddAgreed)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1TitleHTML)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1DescriptionHTML)
        Me.ValueRow1.Cells.Add(Me.cellValueRow1Type)
        Me.ValueRow1.RowSelector.BackColor = System.Drawing.SystemColors.Control
        Me.cellValueRow1FormRef.Initialize("FormRef")
        Me.cellValueRow1ProjectID.Initialize("ProjectID")
        Me.cellValueRow1Number.Initialize("Number")
        Me.cellValueRow1Title.Initialize("Title")
        Me.cellValueRow1Description.Initialize("Description")
        Me.cellValueRow1Addition.Initialize("Addition")
        Me.cellValueRow1Omission.Initialize("Omission")
        Me.cellValueRow1OmitEstimated.BackColor = System.Drawing.Color.Cornsilk
        Me.cellValueRow1OmitEstimated.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
        Me.cellValueRow1OmitEstimated.Value = "Omit"
        Me.cellValueRow1OmitEstimated.Initialize("OmitEstimated")
        Me.cellValueRow1OmitClaimed.BackColor = System.Drawing.Color.Cornsilk
        Me.cellValueRow1OmitClaimed.Initialize("OmitClaimed")
        Me.cellValueRow1OmitAgreed.BackColor = System.Drawing.Color.Cornsilk
        Me.cellValueRow1OmitAgreed.Initialize("OmitAgreed")
        Me.cellValueRow1AddEstimated.Value = "Add"
        Me.cellValueRow1AddEstimated.Initialize("AddEstimated")
        Me.cellValueRow1AddClaimed.Initialize("AddClaimed")
        Me.cellValueRow1AddAgreed.Initialize("AddAgreed")
        Me.cellValueRow1TitleHTML.Initialize("TitleHTML")
        Me.cellValueRow1DescriptionHTML.Initialize("DescriptionHTML")
        Me.cellValueRow1Type.Initialize("Type")
        '
        'ColumnManagerRow2
        '
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2FormRef)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2ProjectID)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2Number)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2Title)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2Description)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2Addition)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2Omission)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2OmitEstimated)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2OmitClaimed)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2OmitAgreed)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2AddEstimated)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2AddClaimed)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2AddAgreed)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2TitleHTML)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2DescriptionHTML)
        Me.ColumnManagerRow2.Cells.Add(Me.cellColumnManagerRow2Type)
        Me.ColumnManagerRow2.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
        Me.cellColumnManagerRow2FormRef.Initialize("FormRef")
        Me.cellColumnManagerRow2ProjectID.Initialize("ProjectID")
        Me.cellColumnManagerRow2Number.Initialize("Number")
        Me.cellColumnManagerRow2Title.Initialize("Title")
        Me.cellColumnManagerRow2Description.Initialize("Description")
        Me.cellColumnManagerRow2Addition.Initialize("Addition")
        Me.cellColumnManagerRow2Omission.Initialize("Omission")
        Me.cellColumnManagerRow2OmitEstimated.Initialize("OmitEstimated")
        Me.cellColumnManagerRow2OmitClaimed.Initialize("OmitClaimed")
        Me.cellColumnManagerRow2OmitAgreed.Initialize("OmitAgreed")
        Me.cellColumnManagerRow2AddEstimated.Initialize("AddEstimated")
        Me.cellColumnManagerRow2AddClaimed.Initialize("AddClaimed")
        Me.cellColumnManagerRow2AddAgreed.Initialize("AddAgreed")
        Me.cellColumnManagerRow2TitleHTML.Initialize("TitleHTML")
        Me.cellColumnManagerRow2DescriptionHTML.Initialize("DescriptionHTML")
        Me.cellColumnManagerRow2Type.Initialize("Type")
        '
        'GroupByRow1
        '
        Me.GroupByRow1.Visible = False
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.AllowCellNavigation = False
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1DateCreated)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1FormCode)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1FormNo)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1FormRef)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1FormStatus)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1FormTitle)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1ProjectID)
        Me.ColumnManagerRow1.Cells.Add(Me.cellColumnManagerRow1Projects_and_FormsItems)
        Me.ColumnManagerRow1.ReadOnly = True
        Me.ColumnManagerRow1.RowSelector.EditImageIndex = -2
        Me.ColumnManagerRow1.RowSelector.Visible = False
        Me.cellColumnManagerRow1DateCreated.Initialize("DateCreated")
        Me.cellColumnManagerRow1FormCode.Initialize("FormCode")
        Me.cellColumnManagerRow1FormNo.Initialize("FormNo")
        Me.cellColumnManagerRow1FormRef.Initialize("FormRef")
        Me.cellColumnManagerRow1FormStatus.Initialize("FormStatus")
        Me.cellColumnManagerRow1FormTitle.Initialize("FormTitle")
        Me.cellColumnManagerRow1ProjectID.Initialize("ProjectID")
        Me.cellColumnManagerRow1Projects_and_FormsItems.Initialize("Projects_and_FormsItems")
        '
        'wbCostTracking
        '
        Me.wbCostTracking.Location = New System.Drawing.Point(144, 8)
        Me.wbCostTracking.Size = New System.Drawing.Size(300, 150)
        Me.wbCostTracking.TabIndex = 0
        '
        'frmAICostTracking
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(858, 366)
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 310)
        Me.Name = "frmAICostTracking"
        Me.Text = "Instruction Items Cost Tracking"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AiCosting1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.detailGridTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValueRow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents FormsInProjectAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents wbCostTracking As System.Windows.Forms.WebBrowser
    Friend WithEvents GridControl1 As Xceed.Grid.GridControl
    Friend WithEvents GroupByRow1 As Xceed.Grid.GroupByRow
    Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Friend WithEvents colDateCreated As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1DateCreated As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1DateCreated As Xceed.Grid.DataCell
    Friend WithEvents colFormCode As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1FormCode As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1FormCode As Xceed.Grid.DataCell
    Friend WithEvents colFormNo As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1FormNo As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1FormNo As Xceed.Grid.DataCell
    Friend WithEvents colFormRef As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1FormRef As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1FormRef As Xceed.Grid.DataCell
    Friend WithEvents colFormStatus As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1FormStatus As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1FormStatus As Xceed.Grid.DataCell
    Friend WithEvents colFormTitle As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1FormTitle As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1FormTitle As Xceed.Grid.DataCell
    Friend WithEvents colProjectID As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1ProjectID As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1ProjectID As Xceed.Grid.DataCell
    Friend WithEvents colProjects_and_FormsItems As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow1Projects_and_FormsItems As Xceed.Grid.ColumnManagerCell
    Friend WithEvents celldataRowTemplate1Projects_and_FormsItems As Xceed.Grid.DataCell
    Friend WithEvents detailGridTemplate1 As Xceed.Grid.DetailGrid
    Friend WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Friend WithEvents ValueRow1 As Xceed.Grid.ValueRow
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents AiCosting1 As CAFProjectStore.AICostTracking
    Friend WithEvents colFormRef1 As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2FormRef As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1FormRef As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2FormRef As Xceed.Grid.DataCell
    Friend WithEvents colProjectID1 As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2ProjectID As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1ProjectID As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2ProjectID As Xceed.Grid.DataCell
    Friend WithEvents colNumber As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2Number As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1Number As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2Number As Xceed.Grid.DataCell
    Friend WithEvents colTitle As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2Title As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1Title As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2Title As Xceed.Grid.DataCell
    Friend WithEvents colDescription As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2Description As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1Description As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2Description As Xceed.Grid.DataCell
    Friend WithEvents colAddition As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2Addition As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1Addition As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2Addition As Xceed.Grid.DataCell
    Friend WithEvents colOmission As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2Omission As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1Omission As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2Omission As Xceed.Grid.DataCell
    Friend WithEvents colOmitEstimated As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2OmitEstimated As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1OmitEstimated As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2OmitEstimated As Xceed.Grid.DataCell
    Friend WithEvents colOmitClaimed As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2OmitClaimed As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1OmitClaimed As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2OmitClaimed As Xceed.Grid.DataCell
    Friend WithEvents colOmitAgreed As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2OmitAgreed As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1OmitAgreed As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2OmitAgreed As Xceed.Grid.DataCell
    Friend WithEvents colAddEstimated As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2AddEstimated As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1AddEstimated As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2AddEstimated As Xceed.Grid.DataCell
    Friend WithEvents colAddClaimed As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2AddClaimed As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1AddClaimed As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2AddClaimed As Xceed.Grid.DataCell
    Friend WithEvents colAddAgreed As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2AddAgreed As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1AddAgreed As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2AddAgreed As Xceed.Grid.DataCell
    Friend WithEvents colTitleHTML As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2TitleHTML As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1TitleHTML As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2TitleHTML As Xceed.Grid.DataCell
    Friend WithEvents colDescriptionHTML As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2DescriptionHTML As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1DescriptionHTML As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2DescriptionHTML As Xceed.Grid.DataCell
    Friend WithEvents cmdReport As System.Windows.Forms.Button
    Friend WithEvents colType As Xceed.Grid.DataBoundColumn
    Friend WithEvents cellColumnManagerRow2Type As Xceed.Grid.ColumnManagerCell
    Friend WithEvents cellValueRow1Type As Xceed.Grid.ValueCell
    Friend WithEvents celldataRowTemplate2Type As Xceed.Grid.DataCell
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lnkCostTrackingHelp As System.Windows.Forms.LinkLabel
End Class
