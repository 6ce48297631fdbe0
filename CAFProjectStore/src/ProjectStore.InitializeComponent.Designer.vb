Option Strict On
Option Explicit On 

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectStore))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProjectsAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection()
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.ProjectsAndFormsAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.CompanysAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.FormsAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.CompanyRolesAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand5 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand5 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand5 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand5 = New System.Data.OleDb.OleDbCommand()
        Me.CompanyContactsAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand6 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand6 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand6 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand6 = New System.Data.OleDb.OleDbCommand()
        Me.InstructionTypesAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand7 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand7 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand7 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand7 = New System.Data.OleDb.OleDbCommand()
        Me.IssuerAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand8 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand8 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand8 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand8 = New System.Data.OleDb.OleDbCommand()
        Me.ContractFormsAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand17 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand17 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand10 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand17 = New System.Data.OleDb.OleDbCommand()
        Me.FormsInProjectAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand9 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand9 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand11 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand9 = New System.Data.OleDb.OleDbCommand()
        Me.FormsInContractAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand10 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand10 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand12 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand10 = New System.Data.OleDb.OleDbCommand()
        Me.UsersAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand11 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand11 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand13 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand11 = New System.Data.OleDb.OleDbCommand()
        Me.ProjectAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand12 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand12 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand9 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand12 = New System.Data.OleDb.OleDbCommand()
        Me.CompanyAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand13 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand13 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand15 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand13 = New System.Data.OleDb.OleDbCommand()
        Me.RoleFormsAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand14 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand14 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand14 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand14 = New System.Data.OleDb.OleDbCommand()
        Me.RoleFormAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand15 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand15 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand16 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand15 = New System.Data.OleDb.OleDbCommand()
        Me.AddressBookDataSet = New CAFProjectStore.AddressBookDataSet()
        Me.RolesForCompanysAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand16 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand16 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand17 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand16 = New System.Data.OleDb.OleDbCommand()
        Me.ProjectsDataSet = New CAFProjectStore.ProjectsDataSet()
        Me.ProjectsView = New System.Data.DataView()
        Me.AIFormsInProjectAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbDeleteCommand18 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbInsertCommand18 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbSelectCommand18 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbUpdateCommand18 = New System.Data.OleDb.OleDbCommand()
        Me.AiCostTracking1 = New CAFProjectStore.AICostTracking()
        Me.FormsInProjectAdapter2 = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.FormRefInProjectAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbCommand5 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand6 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand7 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand8 = New System.Data.OleDb.OleDbCommand()
        CType(Me.AddressBookDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectsView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AiCostTracking1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 72)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CA ProjectStore - Please do not remove / move this around the form."
        '
        'ProjectsAdapter
        '
        Me.ProjectsAdapter.DeleteCommand = Me.OleDbDeleteCommand1
        Me.ProjectsAdapter.InsertCommand = Me.OleDbInsertCommand1
        Me.ProjectsAdapter.SelectCommand = Me.OleDbSelectCommand1
        Me.ProjectsAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_PROJECTS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTRACTREF, STR_DBFIELDNAME_CONTRACTREF), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTRACTTYPE, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_EDITEDDATE, STR_DBFIELDNAME_EDITEDDATE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_OUTPUTDIRPROJECTS, STR_DBFIELDNAME_OUTPUTDIRPROJECTS), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_WORKSNAME, STR_DBFIELDNAME_WORKSNAME), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_PROJECTTYPE, STR_DBFIELDNAME_PROJECTTYPE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_RECALL, STR_DBFIELDNAME_RECALL), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTRACTREV, STR_DBFIELDNAME_CONTRACTREV)})})
        Me.ProjectsAdapter.UpdateCommand = Me.OleDbUpdateCommand1
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = resources.GetString("OleDbDeleteCommand1.CommandText")
        Me.OleDbDeleteCommand1.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("IsNull_ContractReference", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREF, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractReference", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREF, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_LastEdited", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_EDITEDDATE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_LastEdited", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_EDITEDDATE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_OutputDirectory", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_OutputDirectory", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_WorksName", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_WORKSNAME, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_WorksName", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_WORKSNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ProjectType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectType", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_IsRecallable", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECALL, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsRecallable", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECALL, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ContractVersion", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREV, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractVersion", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREV, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\CAFs\datastore\CAFtab.cadb;Persis" & _
    "t Security Info=True;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = resources.GetString("OleDbInsertCommand1.CommandText")
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTREF, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTREF), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_EDITEDDATE, System.Data.OleDb.OleDbType.[Date], 0, STR_DBFIELDNAME_EDITEDDATE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_OUTPUTDIRPROJECTS), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_WORKSNAME, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_WORKSNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTTYPE, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_PROJECTTYPE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_RECALL, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_RECALL), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTREV, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTREV)})
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT        ContractReference, FormOfContractType, ID, LastEdited, OutputDirect" & _
    "ory, WorksName, ProjectType, IsRecallable, ContractVersion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM            Projects"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = resources.GetString("OleDbUpdateCommand1.CommandText")
        Me.OleDbUpdateCommand1.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTREF, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTREF), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_EDITEDDATE, System.Data.OleDb.OleDbType.[Date], 0, STR_DBFIELDNAME_EDITEDDATE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_OUTPUTDIRPROJECTS), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_WORKSNAME, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_WORKSNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTTYPE, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_PROJECTTYPE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_RECALL, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_RECALL), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTREV, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTREV), New System.Data.OleDb.OleDbParameter("IsNull_ContractReference", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREF, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractReference", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREF, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_LastEdited", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_EDITEDDATE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_LastEdited", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_EDITEDDATE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_OutputDirectory", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_OutputDirectory", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_WorksName", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_WORKSNAME, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_WorksName", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_WORKSNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ProjectType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectType", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_IsRecallable", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECALL, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsRecallable", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECALL, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ContractVersion", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREV, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractVersion", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREV, System.Data.DataRowVersion.Original, Nothing)})
        '
        'ProjectsAndFormsAdapter
        '
        Me.ProjectsAndFormsAdapter.DeleteCommand = Me.OleDbDeleteCommand2
        Me.ProjectsAndFormsAdapter.InsertCommand = Me.OleDbInsertCommand2
        Me.ProjectsAndFormsAdapter.SelectCommand = Me.OleDbSelectCommand2
        Me.ProjectsAndFormsAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_PROJECTSFORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("DateCreated", "DateCreated"), New System.Data.Common.DataColumnMapping(STR_NODE_FORM_CODE, STR_NODE_FORM_CODE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMNO, STR_DBFIELDNAME_FORMNO), New System.Data.Common.DataColumnMapping("FormRef", "FormRef"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMSTATUS, STR_DBFIELDNAME_FORMSTATUS), New System.Data.Common.DataColumnMapping("FormTitle", "FormTitle"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_PROJECTID, STR_DBFIELDNAME_PROJECTID)})})
        Me.ProjectsAndFormsAdapter.UpdateCommand = Me.OleDbUpdateCommand2
        '
        'OleDbDeleteCommand2
        '
        Me.OleDbDeleteCommand2.CommandText = resources.GetString("OleDbDeleteCommand2.CommandText")
        Me.OleDbDeleteCommand2.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle1", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand2
        '
        Me.OleDbInsertCommand2.CommandText = "INSERT INTO Projects_and_Forms(DateCreated, FormCode, FormNo, FormRef, FormStatus" & _
    ", FormTitle, ProjectID) VALUES (?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand2.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, "DateCreated"), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 20, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.Integer, 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMSTATUS, System.Data.OleDb.OleDbType.VarWChar, 10, STR_DBFIELDNAME_FORMSTATUS), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_PROJECTID)})
        '
        'OleDbSelectCommand2
        '
        Me.OleDbSelectCommand2.CommandText = "SELECT DateCreated, FormCode, FormNo, FormRef, FormStatus, FormTitle, ProjectID F" & _
    "ROM Projects_and_Forms"
        Me.OleDbSelectCommand2.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand2
        '
        Me.OleDbUpdateCommand2.CommandText = resources.GetString("OleDbUpdateCommand2.CommandText")
        Me.OleDbUpdateCommand2.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, "DateCreated"), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 20, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.Integer, 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMSTATUS, System.Data.OleDb.OleDbType.VarWChar, 10, STR_DBFIELDNAME_FORMSTATUS), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_PROJECTID), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle1", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing)})
        '
        'CompanysAdapter
        '
        Me.CompanysAdapter.DeleteCommand = Me.OleDbDeleteCommand3
        Me.CompanysAdapter.InsertCommand = Me.OleDbInsertCommand3
        Me.CompanysAdapter.SelectCommand = Me.OleDbSelectCommand3
        Me.CompanysAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_COMPANIES, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_COMPANYNAME, STR_DBFIELDNAME_COMPANYNAME), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ISSUER, STR_DBFIELDNAME_ISSUER)})})
        Me.CompanysAdapter.UpdateCommand = Me.OleDbUpdateCommand3
        '
        'OleDbDeleteCommand3
        '
        Me.OleDbDeleteCommand3.CommandText = "DELETE FROM Companies WHERE (ID = ?) AND (CompanyName = ? OR ? IS NULL AND Compan" & _
    "yName IS NULL) AND (IsIssuer = ? OR ? IS NULL AND IsIssuer IS NULL)"
        Me.OleDbDeleteCommand3.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand3.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName1", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand3
        '
        Me.OleDbInsertCommand3.CommandText = "INSERT INTO Companies(CompanyName, ID, IsIssuer) VALUES (?, ?, ?)"
        Me.OleDbInsertCommand3.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand3.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYNAME, System.Data.OleDb.OleDbType.VarWChar, 40, STR_DBFIELDNAME_COMPANYNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ISSUER, System.Data.OleDb.OleDbType.Integer, 0, STR_DBFIELDNAME_ISSUER)})
        '
        'OleDbSelectCommand3
        '
        Me.OleDbSelectCommand3.CommandText = "SELECT CompanyName, ID, IsIssuer,IsDemo FROM Companies order by CompanyName"
        Me.OleDbSelectCommand3.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand3
        '
        Me.OleDbUpdateCommand3.CommandText = "UPDATE Companies SET CompanyName = ?, ID = ?, IsIssuer = ? WHERE (ID = ?) AND (Co" & _
    "mpanyName = ? OR ? IS NULL AND CompanyName IS NULL) AND (IsIssuer = ? OR ? IS NUL" & _
    "L AND IsIssuer IS NULL)"
        Me.OleDbUpdateCommand3.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand3.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYNAME, System.Data.OleDb.OleDbType.VarWChar, 40, STR_DBFIELDNAME_COMPANYNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ISSUER, System.Data.OleDb.OleDbType.Integer, 0, STR_DBFIELDNAME_ISSUER), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName1", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing)})
        '
        'FormsAdapter
        '
        Me.FormsAdapter.DeleteCommand = Me.OleDbDeleteCommand4
        Me.FormsAdapter.InsertCommand = Me.OleDbInsertCommand4
        Me.FormsAdapter.SelectCommand = Me.OleDbSelectCommand4
        Me.FormsAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_FORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTENT, STR_DBFIELDNAME_CONTENT), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTRACTTYPE, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.Common.DataColumnMapping("FormRef", "FormRef"), New System.Data.Common.DataColumnMapping("FormTitle", "FormTitle"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_SHORTFORMCODE, STR_DBFIELDNAME_SHORTFORMCODE)})})
        Me.FormsAdapter.UpdateCommand = Me.OleDbUpdateCommand4
        '
        'OleDbDeleteCommand4
        '
        Me.OleDbDeleteCommand4.CommandText = resources.GetString("OleDbDeleteCommand4.CommandText")
        Me.OleDbDeleteCommand4.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormRef", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormTitle", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ShortFormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_SHORTFORMCODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ShortFormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_SHORTFORMCODE, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand4
        '
        Me.OleDbInsertCommand4.CommandText = "INSERT INTO `Forms` (`Content`, `FormOfContractType`, `FormRef`, `FormTitle`, `I" & _
    "D`, `ShortFormCode`) VALUES (?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand4.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.LongVarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_SHORTFORMCODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_SHORTFORMCODE)})
        '
        'OleDbSelectCommand4
        '
        Me.OleDbSelectCommand4.CommandText = "SELECT Content, FormOfContractType, FormRef, FormTitle, ID, ShortFormCode FROM Fo" & _
    "rms"
        Me.OleDbSelectCommand4.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand4
        '
        Me.OleDbUpdateCommand4.CommandText = resources.GetString("OleDbUpdateCommand4.CommandText")
        Me.OleDbUpdateCommand4.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.LongVarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_SHORTFORMCODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_SHORTFORMCODE), New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormRef", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormTitle", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ShortFormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_SHORTFORMCODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ShortFormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_SHORTFORMCODE, System.Data.DataRowVersion.Original, Nothing)})
        '
        'CompanyRolesAdapter
        '
        Me.CompanyRolesAdapter.DeleteCommand = Me.OleDbDeleteCommand5
        Me.CompanyRolesAdapter.InsertCommand = Me.OleDbInsertCommand5
        Me.CompanyRolesAdapter.SelectCommand = Me.OleDbSelectCommand5
        Me.CompanyRolesAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_COMPANIESROLES, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_COMPANYID, STR_DBFIELDNAME_COMPANYID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_COMPANYROLE, STR_DBFIELDNAME_COMPANYROLE)})})
        Me.CompanyRolesAdapter.UpdateCommand = Me.OleDbUpdateCommand5
        '
        'OleDbDeleteCommand5
        '
        Me.OleDbDeleteCommand5.CommandText = "DELETE FROM Companies_and_Roles WHERE (CompanyID = ?) AND (CompanyRole = ?)"
        Me.OleDbDeleteCommand5.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand5.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYROLE, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand5
        '
        Me.OleDbInsertCommand5.CommandText = "INSERT INTO Companies_and_Roles(CompanyID, CompanyRole) VALUES (?, ?)"
        Me.OleDbInsertCommand5.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand5.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_COMPANYID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYROLE, System.Data.OleDb.OleDbType.VarWChar, 50, STR_DBFIELDNAME_COMPANYROLE)})
        '
        'OleDbSelectCommand5
        '
        Me.OleDbSelectCommand5.CommandText = "SELECT CompanyID, CompanyRole FROM Companies_and_Roles WHERE (CompanyID = ?)"
        Me.OleDbSelectCommand5.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand5.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_COMPANYID)})
        '
        'OleDbUpdateCommand5
        '
        Me.OleDbUpdateCommand5.CommandText = "UPDATE Companies_and_Roles SET CompanyID = ?, CompanyRole = ? WHERE (CompanyID = " & _
    "?) AND (CompanyRole = ?)"
        Me.OleDbUpdateCommand5.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand5.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_COMPANYID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYROLE, System.Data.OleDb.OleDbType.VarWChar, 50, STR_DBFIELDNAME_COMPANYROLE), New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYROLE, System.Data.DataRowVersion.Original, Nothing)})
        '
        'CompanyContactsAdapter
        '
        Me.CompanyContactsAdapter.DeleteCommand = Me.OleDbDeleteCommand6
        Me.CompanyContactsAdapter.InsertCommand = Me.OleDbInsertCommand6
        Me.CompanyContactsAdapter.SelectCommand = Me.OleDbSelectCommand6
        Me.CompanyContactsAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_COMPANIESCONTACTS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_COMPANYID, STR_DBFIELDNAME_COMPANYID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTACTNAME, STR_DBFIELDNAME_CONTACTNAME)})})
        Me.CompanyContactsAdapter.UpdateCommand = Me.OleDbUpdateCommand6
        '
        'OleDbDeleteCommand6
        '
        Me.OleDbDeleteCommand6.CommandText = "DELETE FROM Companies_and_Contacts WHERE (CompanyID = ?) AND (ContactName = ?)"
        Me.OleDbDeleteCommand6.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand6.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContactName", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTACTNAME, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand6
        '
        Me.OleDbInsertCommand6.CommandText = "INSERT INTO Companies_and_Contacts(CompanyID, ContactName) VALUES (?, ?)"
        Me.OleDbInsertCommand6.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand6.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_COMPANYID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTACTNAME, System.Data.OleDb.OleDbType.VarWChar, 50, STR_DBFIELDNAME_CONTACTNAME)})
        '
        'OleDbSelectCommand6
        '
        Me.OleDbSelectCommand6.CommandText = "SELECT CompanyID, ContactName FROM Companies_and_Contacts WHERE (CompanyID = ?)"
        Me.OleDbSelectCommand6.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand6.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_COMPANYID)})
        '
        'OleDbUpdateCommand6
        '
        Me.OleDbUpdateCommand6.CommandText = "UPDATE Companies_and_Contacts SET CompanyID = ?, ContactName = ? WHERE (CompanyI" & _
    "D = ?) AND (ContactName = ?)"
        Me.OleDbUpdateCommand6.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand6.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_COMPANYID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTACTNAME, System.Data.OleDb.OleDbType.VarWChar, 50, STR_DBFIELDNAME_CONTACTNAME), New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContactName", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTACTNAME, System.Data.DataRowVersion.Original, Nothing)})
        '
        'InstructionTypesAdapter
        '
        Me.InstructionTypesAdapter.DeleteCommand = Me.OleDbDeleteCommand7
        Me.InstructionTypesAdapter.InsertCommand = Me.OleDbInsertCommand7
        Me.InstructionTypesAdapter.SelectCommand = Me.OleDbSelectCommand7
        Me.InstructionTypesAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_INSTRUCTIONTYPES, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTENT, STR_DBFIELDNAME_CONTENT)})})
        Me.InstructionTypesAdapter.UpdateCommand = Me.OleDbUpdateCommand7
        '
        'OleDbDeleteCommand7
        '
        Me.OleDbDeleteCommand7.CommandText = "DELETE FROM [Instruction Item Types] WHERE (ID = ?)"
        Me.OleDbDeleteCommand7.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand7.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand7
        '
        Me.OleDbInsertCommand7.CommandText = "INSERT INTO [Instruction Item Types] (ID, Content) VALUES (?, ?)"
        Me.OleDbInsertCommand7.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand7.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 40, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT)})
        '
        'OleDbSelectCommand7
        '
        Me.OleDbSelectCommand7.CommandText = "SELECT ID, Content FROM [Instruction Item Types]"
        Me.OleDbSelectCommand7.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand7
        '
        Me.OleDbUpdateCommand7.CommandText = "UPDATE [Instruction Item Types] SET ID = ?, Content = ? WHERE (ID = ?)"
        Me.OleDbUpdateCommand7.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand7.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 40, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'IssuerAdapter
        '
        Me.IssuerAdapter.DeleteCommand = Me.OleDbDeleteCommand8
        Me.IssuerAdapter.InsertCommand = Me.OleDbInsertCommand8
        Me.IssuerAdapter.SelectCommand = Me.OleDbSelectCommand8
        Me.IssuerAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_COMPANIES, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_COMPANYNAME, STR_DBFIELDNAME_COMPANYNAME), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ISSUER, STR_DBFIELDNAME_ISSUER), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTENT, STR_DBFIELDNAME_CONTENT)})})
        Me.IssuerAdapter.UpdateCommand = Me.OleDbUpdateCommand8
        '
        'OleDbDeleteCommand8
        '
        Me.OleDbDeleteCommand8.CommandText = "DELETE FROM Companies WHERE (ID = ?) AND (CompanyName = ? OR ? IS NULL AND Compan" & _
    "yName IS NULL) AND (IsIssuer = ? OR ? IS NULL AND IsIssuer IS NULL)"
        Me.OleDbDeleteCommand8.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand8.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName1", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand8
        '
        Me.OleDbInsertCommand8.CommandText = "INSERT INTO Companies(CompanyName, IsIssuer, ID, Content) VALUES (?, ?, ?, ?)"
        Me.OleDbInsertCommand8.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand8.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYNAME, System.Data.OleDb.OleDbType.VarWChar, 40, STR_DBFIELDNAME_COMPANYNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ISSUER, System.Data.OleDb.OleDbType.Integer, 0, STR_DBFIELDNAME_ISSUER), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT)})
        '
        'OleDbSelectCommand8
        '
        Me.OleDbSelectCommand8.CommandText = "SELECT CompanyName, IsIssuer, ID, Content FROM Companies WHERE (IsIssuer = 1)"
        Me.OleDbSelectCommand8.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand8
        '
        Me.OleDbUpdateCommand8.CommandText = "UPDATE Companies SET CompanyName = ?, IsIssuer = ?, ID = ?, Content = ? WHERE (ID" & _
    " = ?) AND (CompanyName = ? OR ? IS NULL AND CompanyName IS NULL) AND (IsIssuer =" & _
    " ? OR ? IS NULL AND IsIssuer IS NULL)"
        Me.OleDbUpdateCommand8.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand8.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYNAME, System.Data.OleDb.OleDbType.VarWChar, 40, STR_DBFIELDNAME_COMPANYNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ISSUER, System.Data.OleDb.OleDbType.Integer, 0, STR_DBFIELDNAME_ISSUER), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName1", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing)})
        '
        'ContractFormsAdapter
        '
        Me.ContractFormsAdapter.DeleteCommand = Me.OleDbDeleteCommand17
        Me.ContractFormsAdapter.InsertCommand = Me.OleDbInsertCommand17
        Me.ContractFormsAdapter.SelectCommand = Me.OleDbSelectCommand10
        Me.ContractFormsAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_CONTRACTFORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTENT, STR_DBFIELDNAME_CONTENT), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID)})})
        Me.ContractFormsAdapter.UpdateCommand = Me.OleDbUpdateCommand17
        '
        'OleDbDeleteCommand17
        '
        Me.OleDbDeleteCommand17.CommandText = "DELETE FROM [Contract Forms] WHERE (ID = ?)"
        Me.OleDbDeleteCommand17.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand17.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand17
        '
        Me.OleDbInsertCommand17.CommandText = "INSERT INTO [Contract Forms] (Content, ID) VALUES (?, ?)"
        Me.OleDbInsertCommand17.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand17.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID)})
        '
        'OleDbSelectCommand10
        '
        Me.OleDbSelectCommand10.CommandText = "SELECT Content, ID FROM [Contract Forms]"
        Me.OleDbSelectCommand10.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand17
        '
        Me.OleDbUpdateCommand17.CommandText = "UPDATE [Contract Forms] SET Content = ?, ID = ? WHERE (ID = ?)"
        Me.OleDbUpdateCommand17.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand17.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'FormsInProjectAdapter
        '
        Me.FormsInProjectAdapter.DeleteCommand = Me.OleDbDeleteCommand9
        Me.FormsInProjectAdapter.InsertCommand = Me.OleDbInsertCommand9
        Me.FormsInProjectAdapter.SelectCommand = Me.OleDbSelectCommand11
        Me.FormsInProjectAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_PROJECTSFORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("DateCreated", "DateCreated"), New System.Data.Common.DataColumnMapping(STR_NODE_FORM_CODE, STR_NODE_FORM_CODE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMNO, STR_DBFIELDNAME_FORMNO), New System.Data.Common.DataColumnMapping("FormRef", "FormRef"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMSTATUS, STR_DBFIELDNAME_FORMSTATUS), New System.Data.Common.DataColumnMapping("FormTitle", "FormTitle"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_PROJECTID, STR_DBFIELDNAME_PROJECTID)})})
        Me.FormsInProjectAdapter.UpdateCommand = Me.OleDbUpdateCommand9
        '
        'OleDbDeleteCommand9
        '
        Me.OleDbDeleteCommand9.CommandText = resources.GetString("OleDbDeleteCommand9.CommandText")
        Me.OleDbDeleteCommand9.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand9.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle1", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand9
        '
        Me.OleDbInsertCommand9.CommandText = "INSERT INTO Projects_and_Forms(DateCreated, FormCode, FormNo, FormRef, FormStatus" & _
    ", FormTitle, ProjectID) VALUES (?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand9.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand9.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, "DateCreated"), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 20, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.Integer, 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMSTATUS, System.Data.OleDb.OleDbType.VarWChar, 10, STR_DBFIELDNAME_FORMSTATUS), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_PROJECTID)})
        '
        'OleDbSelectCommand11
        '
        Me.OleDbSelectCommand11.CommandText = "SELECT DateCreated, FormCode, FormNo, FormRef, FormStatus, FormTitle, ProjectID F" & _
    "ROM Projects_and_Forms WHERE (ProjectID = ?)"
        Me.OleDbSelectCommand11.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand11.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_PROJECTID)})
        '
        'OleDbUpdateCommand9
        '
        Me.OleDbUpdateCommand9.CommandText = resources.GetString("OleDbUpdateCommand9.CommandText")
        Me.OleDbUpdateCommand9.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand9.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, "DateCreated"), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 20, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.Integer, 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMSTATUS, System.Data.OleDb.OleDbType.VarWChar, 10, STR_DBFIELDNAME_FORMSTATUS), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_PROJECTID), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle1", System.Data.OleDb.OleDbType.VarWChar, 80, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing)})
        '
        'FormsInContractAdapter
        '
        Me.FormsInContractAdapter.DeleteCommand = Me.OleDbDeleteCommand10
        Me.FormsInContractAdapter.InsertCommand = Me.OleDbInsertCommand10
        Me.FormsInContractAdapter.SelectCommand = Me.OleDbSelectCommand12
        Me.FormsInContractAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_FORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTRACTTYPE, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.Common.DataColumnMapping("FormTitle", "FormTitle"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_SHORTFORMCODE, STR_DBFIELDNAME_SHORTFORMCODE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping("FormRef", "FormRef")})})
        Me.FormsInContractAdapter.UpdateCommand = Me.OleDbUpdateCommand10
        '
        'OleDbDeleteCommand10
        '
        Me.OleDbDeleteCommand10.CommandText = resources.GetString("OleDbDeleteCommand10.CommandText")
        Me.OleDbDeleteCommand10.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand10.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormTitle", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ShortFormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_SHORTFORMCODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ShortFormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_SHORTFORMCODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormRef", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand10
        '
        Me.OleDbInsertCommand10.CommandText = "INSERT INTO `Forms` (`FormOfContractType`, `FormTitle`, `ShortFormCode`, `ID`, `F" & _
    "ormRef`) VALUES (?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand10.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand10.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_SHORTFORMCODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_SHORTFORMCODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef")})
        '
        'OleDbSelectCommand12
        '
        Me.OleDbSelectCommand12.CommandText = "SELECT FormOfContractType, RTrim([Forms.FormTitle]) AS FormTitle, ShortFormCode, " & _
    "ID, FormRef FROM Forms WHERE (FormOfContractType = ?)"
        Me.OleDbSelectCommand12.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand12.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.WChar, 20, STR_DBFIELDNAME_CONTRACTTYPE)})
        '
        'OleDbUpdateCommand10
        '
        Me.OleDbUpdateCommand10.CommandText = resources.GetString("OleDbUpdateCommand10.CommandText")
        Me.OleDbUpdateCommand10.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand10.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_SHORTFORMCODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_SHORTFORMCODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormTitle", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ShortFormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_SHORTFORMCODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ShortFormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_SHORTFORMCODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormRef", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing)})
        '
        'UsersAdapter
        '
        Me.UsersAdapter.DeleteCommand = Me.OleDbDeleteCommand11
        Me.UsersAdapter.InsertCommand = Me.OleDbInsertCommand11
        Me.UsersAdapter.SelectCommand = Me.OleDbSelectCommand13
        Me.UsersAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_USERS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_MACHINEID, STR_DBFIELDNAME_MACHINEID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_RECORDID, STR_DBFIELDNAME_RECORDID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_RECORDTYPE, STR_DBFIELDNAME_RECORDTYPE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_TIMESTAMP, STR_DBFIELDNAME_TIMESTAMP)})})
        Me.UsersAdapter.UpdateCommand = Me.OleDbUpdateCommand11
        '
        'OleDbDeleteCommand11
        '
        Me.OleDbDeleteCommand11.CommandText = "DELETE FROM Users WHERE (ID = ?) AND ([Machine ID] = ?) AND ([Record ID] = ?) AND" & _
    " ([Record Type] = ?) AND ([Time Last Used] = ? OR ? IS NULL AND [Time Last Used]" & _
    " IS NULL)"
        Me.OleDbDeleteCommand11.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand11.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Machine_ID", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_MACHINEID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Record_ID", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECORDID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Record_Type", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECORDTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Time_Last_Used", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_TIMESTAMP, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Time_Last_Used1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_TIMESTAMP, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand11
        '
        Me.OleDbInsertCommand11.CommandText = "INSERT INTO Users(ID, [Machine ID], [Record ID], [Record Type], [Time Last Used])" & _
    " VALUES (?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand11.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand11.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter("Machine_ID", System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_MACHINEID), New System.Data.OleDb.OleDbParameter("Record_ID", System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_RECORDID), New System.Data.OleDb.OleDbParameter("Record_Type", System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_RECORDTYPE), New System.Data.OleDb.OleDbParameter("Time_Last_Used", System.Data.OleDb.OleDbType.DBDate, 0, STR_DBFIELDNAME_TIMESTAMP)})
        '
        'OleDbSelectCommand13
        '
        Me.OleDbSelectCommand13.CommandText = "SELECT ID, [Machine ID], [Record ID], [Record Type], [Time Last Used] FROM Users " & _
    "WHERE ([Record ID] = ?) AND ([Record Type] = ?)"
        Me.OleDbSelectCommand13.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand13.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Record_ID", System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_RECORDID), New System.Data.OleDb.OleDbParameter("Record_Type", System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_RECORDTYPE)})
        '
        'OleDbUpdateCommand11
        '
        Me.OleDbUpdateCommand11.CommandText = resources.GetString("OleDbUpdateCommand11.CommandText")
        Me.OleDbUpdateCommand11.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand11.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter("Machine_ID", System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_MACHINEID), New System.Data.OleDb.OleDbParameter("Record_ID", System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_RECORDID), New System.Data.OleDb.OleDbParameter("Record_Type", System.Data.OleDb.OleDbType.VarWChar, 255, STR_DBFIELDNAME_RECORDTYPE), New System.Data.OleDb.OleDbParameter("Time_Last_Used", System.Data.OleDb.OleDbType.DBDate, 0, STR_DBFIELDNAME_TIMESTAMP), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Machine_ID", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_MACHINEID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Record_ID", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECORDID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Record_Type", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECORDTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Time_Last_Used", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_TIMESTAMP, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_Time_Last_Used1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_TIMESTAMP, System.Data.DataRowVersion.Original, Nothing)})
        '
        'ProjectAdapter
        '
        Me.ProjectAdapter.DeleteCommand = Me.OleDbDeleteCommand12
        Me.ProjectAdapter.InsertCommand = Me.OleDbInsertCommand12
        Me.ProjectAdapter.SelectCommand = Me.OleDbSelectCommand9
        Me.ProjectAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_PROJECTS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_PROJECTTYPE, STR_DBFIELDNAME_PROJECTTYPE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTENT, STR_DBFIELDNAME_CONTENT), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTRACTREF, STR_DBFIELDNAME_CONTRACTREF), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTRACTTYPE, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_EDITEDDATE, STR_DBFIELDNAME_EDITEDDATE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_OUTPUTDIRPROJECTS, STR_DBFIELDNAME_OUTPUTDIRPROJECTS), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_WORKSNAME, STR_DBFIELDNAME_WORKSNAME), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_RECALL, STR_DBFIELDNAME_RECALL), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTRACTREV, STR_DBFIELDNAME_CONTRACTREV)})})
        Me.ProjectAdapter.UpdateCommand = Me.OleDbUpdateCommand12
        '
        'OleDbDeleteCommand12
        '
        Me.OleDbDeleteCommand12.CommandText = resources.GetString("OleDbDeleteCommand12.CommandText")
        Me.OleDbDeleteCommand12.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand12.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ProjectType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectType", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ContractReference", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREF, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractReference", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREF, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_LastEdited", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_EDITEDDATE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_LastEdited", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_EDITEDDATE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_OutputDirectory", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_OutputDirectory", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_WorksName", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_WORKSNAME, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_WorksName", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_WORKSNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_IsRecallable", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECALL, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsRecallable", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECALL, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ContractVersion", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREV, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractVersion", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREV, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand12
        '
        Me.OleDbInsertCommand12.CommandText = resources.GetString("OleDbInsertCommand12.CommandText")
        Me.OleDbInsertCommand12.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand12.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTTYPE, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_PROJECTTYPE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.LongVarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTREF, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTREF), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_EDITEDDATE, System.Data.OleDb.OleDbType.[Date], 0, STR_DBFIELDNAME_EDITEDDATE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_OUTPUTDIRPROJECTS), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_WORKSNAME, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_WORKSNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_RECALL, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_RECALL), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTREV, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTREV)})
        '
        'OleDbSelectCommand9
        '
        Me.OleDbSelectCommand9.CommandText = "SELECT        ID, ProjectType, Content, ContractReference, FormOfContractType," & _
    " LastEdited, OutputDirectory, WorksName, IsRecallable, ContractVersion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM            Projects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE        (ID = ?)"
        Me.OleDbSelectCommand9.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand9.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.WChar, 36, STR_DBFIELDNAME_ID)})
        '
        'OleDbUpdateCommand12
        '
        Me.OleDbUpdateCommand12.CommandText = resources.GetString("OleDbUpdateCommand12.CommandText")
        Me.OleDbUpdateCommand12.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand12.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTTYPE, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_PROJECTTYPE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.LongVarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTREF, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTREF), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTTYPE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTTYPE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_EDITEDDATE, System.Data.OleDb.OleDbType.[Date], 0, STR_DBFIELDNAME_EDITEDDATE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_OUTPUTDIRPROJECTS), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_WORKSNAME, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_WORKSNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_RECALL, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_RECALL), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTRACTREV, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTRACTREV), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ProjectType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectType", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ContractReference", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREF, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractReference", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREF, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormOfContractType", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormOfContractType", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTTYPE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_LastEdited", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_EDITEDDATE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_LastEdited", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_EDITEDDATE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_OutputDirectory", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_OutputDirectory", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_OUTPUTDIRPROJECTS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_WorksName", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_WORKSNAME, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_WorksName", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_WORKSNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_IsRecallable", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECALL, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsRecallable", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_RECALL, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_ContractVersion", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREV, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_ContractVersion", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_CONTRACTREV, System.Data.DataRowVersion.Original, Nothing)})
        '
        'CompanyAdapter
        '
        Me.CompanyAdapter.DeleteCommand = Me.OleDbDeleteCommand13
        Me.CompanyAdapter.InsertCommand = Me.OleDbInsertCommand13
        Me.CompanyAdapter.SelectCommand = Me.OleDbSelectCommand15
        Me.CompanyAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_COMPANIES, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_COMPANYNAME, STR_DBFIELDNAME_COMPANYNAME), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTENT, STR_DBFIELDNAME_CONTENT), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ISSUER, STR_DBFIELDNAME_ISSUER), New System.Data.Common.DataColumnMapping("IsDemo", "IsDemo")})})
        Me.CompanyAdapter.UpdateCommand = Me.OleDbUpdateCommand13
        '
        'OleDbDeleteCommand13
        '
        Me.OleDbDeleteCommand13.CommandText = "DELETE FROM Companies WHERE (ID = ?) AND (CompanyName = ? OR ? IS NULL AND Compan" & _
    "yName IS NULL) AND (IsIssuer = ? OR ? IS NULL AND IsIssuer IS NULL)"
        Me.OleDbDeleteCommand13.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand13.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName1", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand13
        '
        Me.OleDbInsertCommand13.CommandText = "INSERT INTO Companies(CompanyName, Content, ID, IsIssuer,IsDemo) VALUES (?, ?, ?," & _
    " ?,?)"
        Me.OleDbInsertCommand13.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand13.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYNAME, System.Data.OleDb.OleDbType.WChar, 40, STR_DBFIELDNAME_COMPANYNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.WChar, 36, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ISSUER, System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, STR_DBFIELDNAME_ISSUER), New System.Data.OleDb.OleDbParameter("IsDemo", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, "IsDemo")})
        '
        'OleDbSelectCommand15
        '
        Me.OleDbSelectCommand15.CommandText = "SELECT CompanyName, Content, ID, IsIssuer, IsDemo FROM Companies WHERE (ID = ?)"
        Me.OleDbSelectCommand15.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand15.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.WChar, 36, STR_DBFIELDNAME_ID)})
        '
        'OleDbUpdateCommand13
        '
        Me.OleDbUpdateCommand13.CommandText = "UPDATE Companies SET CompanyName = ?, Content = ?, ID = ?, IsIssuer = ? WHERE (ID" & _
    " = ?) AND (CompanyName = ? OR ? IS NULL AND CompanyName IS NULL) AND (IsIssuer =" & _
    " ? OR ? IS NULL AND IsIssuer IS NULL)"
        Me.OleDbUpdateCommand13.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand13.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYNAME, System.Data.OleDb.OleDbType.VarWChar, 40, STR_DBFIELDNAME_COMPANYNAME), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ISSUER, System.Data.OleDb.OleDbType.[Integer], 0, STR_DBFIELDNAME_ISSUER), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyName1", System.Data.OleDb.OleDbType.VarWChar, 40, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYNAME, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsIssuer1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ISSUER, System.Data.DataRowVersion.Original, Nothing)})
        '
        'RoleFormsAdapter
        '
        Me.RoleFormsAdapter.DeleteCommand = Me.OleDbDeleteCommand14
        Me.RoleFormsAdapter.InsertCommand = Me.OleDbInsertCommand14
        Me.RoleFormsAdapter.SelectCommand = Me.OleDbSelectCommand14
        Me.RoleFormsAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_ROLEFORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTENT, STR_DBFIELDNAME_CONTENT), New System.Data.Common.DataColumnMapping(STR_DBISCUSTOM, STR_DBISCUSTOM)})})
        Me.RoleFormsAdapter.UpdateCommand = Me.OleDbUpdateCommand14
        '
        'OleDbDeleteCommand14
        '
        Me.OleDbDeleteCommand14.CommandText = "DELETE FROM [Role Forms] WHERE (ID = ?) AND (IsCustom = ? OR ? IS NULL AND IsCust" & _
    "om IS NULL)"
        Me.OleDbDeleteCommand14.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand14.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 128, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsCustom", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBISCUSTOM, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsCustom1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBISCUSTOM, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand14
        '
        Me.OleDbInsertCommand14.CommandText = "INSERT INTO [Role Forms] (ID, Content, IsCustom) VALUES (?, ?, ?)"
        Me.OleDbInsertCommand14.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand14.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 128, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBISCUSTOM, System.Data.OleDb.OleDbType.Integer, 0, STR_DBISCUSTOM)})
        '
        'OleDbSelectCommand14
        '
        Me.OleDbSelectCommand14.CommandText = "SELECT ID, Content, IsCustom FROM [Role Forms]"
        Me.OleDbSelectCommand14.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand14
        '
        Me.OleDbUpdateCommand14.CommandText = "UPDATE [Role Forms] SET ID = ?, Content = ?, IsCustom = ? WHERE (ID = ?) AND (IsC" & _
    "ustom = ? OR ? IS NULL AND IsCustom IS NULL)"
        Me.OleDbUpdateCommand14.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand14.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 128, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBISCUSTOM, System.Data.OleDb.OleDbType.Integer, 0, STR_DBISCUSTOM), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 128, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsCustom", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBISCUSTOM, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsCustom1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBISCUSTOM, System.Data.DataRowVersion.Original, Nothing)})
        '
        'RoleFormAdapter
        '
        Me.RoleFormAdapter.DeleteCommand = Me.OleDbDeleteCommand15
        Me.RoleFormAdapter.InsertCommand = Me.OleDbInsertCommand15
        Me.RoleFormAdapter.SelectCommand = Me.OleDbSelectCommand16
        Me.RoleFormAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_ROLEFORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_CONTENT, STR_DBFIELDNAME_CONTENT), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_ID, STR_DBFIELDNAME_ID), New System.Data.Common.DataColumnMapping(STR_DBISCUSTOM, STR_DBISCUSTOM)})})
        Me.RoleFormAdapter.UpdateCommand = Me.OleDbUpdateCommand15
        '
        'OleDbDeleteCommand15
        '
        Me.OleDbDeleteCommand15.CommandText = "DELETE FROM [Role Forms] WHERE (ID = ?) AND (IsCustom = ? OR ? IS NULL AND IsCust" & _
    "om IS NULL)"
        Me.OleDbDeleteCommand15.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand15.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 128, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsCustom", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBISCUSTOM, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsCustom1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBISCUSTOM, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand15
        '
        Me.OleDbInsertCommand15.CommandText = "INSERT INTO [Role Forms] (Content, ID, IsCustom) VALUES (?, ?, ?)"
        Me.OleDbInsertCommand15.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand15.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 128, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBISCUSTOM, System.Data.OleDb.OleDbType.Integer, 0, STR_DBISCUSTOM)})
        '
        'OleDbSelectCommand16
        '
        Me.OleDbSelectCommand16.CommandText = "SELECT Content, ID, IsCustom FROM [Role Forms] WHERE (ID = ?)"
        Me.OleDbSelectCommand16.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand16.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 128, STR_DBFIELDNAME_ID)})
        '
        'OleDbUpdateCommand15
        '
        Me.OleDbUpdateCommand15.CommandText = "UPDATE [Role Forms] SET Content = ?, ID = ?, IsCustom = ? WHERE (ID = ?) AND (IsC" & _
    "ustom = ? OR ? IS NULL AND IsCustom IS NULL)"
        Me.OleDbUpdateCommand15.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand15.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_CONTENT, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_CONTENT), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_ID, System.Data.OleDb.OleDbType.VarWChar, 128, STR_DBFIELDNAME_ID), New System.Data.OleDb.OleDbParameter(STR_DBISCUSTOM, System.Data.OleDb.OleDbType.Integer, 0, STR_DBISCUSTOM), New System.Data.OleDb.OleDbParameter("Original_ID", System.Data.OleDb.OleDbType.VarWChar, 128, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_ID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsCustom", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBISCUSTOM, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_IsCustom1", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBISCUSTOM, System.Data.DataRowVersion.Original, Nothing)})
        '
        'AddressBookDataSet
        '
        Me.AddressBookDataSet.DataSetName = "AddressBookDataSet"
        Me.AddressBookDataSet.Locale = New System.Globalization.CultureInfo("en-GB")
        Me.AddressBookDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'RolesForCompanysAdapter
        '
        Me.RolesForCompanysAdapter.DeleteCommand = Me.OleDbDeleteCommand16
        Me.RolesForCompanysAdapter.InsertCommand = Me.OleDbInsertCommand16
        Me.RolesForCompanysAdapter.SelectCommand = Me.OleDbSelectCommand17
        Me.RolesForCompanysAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_COMPANIESROLES, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_COMPANYID, STR_DBFIELDNAME_COMPANYID), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_COMPANYROLE, STR_DBFIELDNAME_COMPANYROLE)})})
        Me.RolesForCompanysAdapter.UpdateCommand = Me.OleDbUpdateCommand16
        '
        'OleDbDeleteCommand16
        '
        Me.OleDbDeleteCommand16.CommandText = "DELETE FROM Companies_and_Roles WHERE (CompanyID = ?) AND (CompanyRole = ?)"
        Me.OleDbDeleteCommand16.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand16.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYROLE, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand16
        '
        Me.OleDbInsertCommand16.CommandText = "INSERT INTO Companies_and_Roles(CompanyID, CompanyRole) VALUES (?, ?)"
        Me.OleDbInsertCommand16.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand16.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_COMPANYID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYROLE, System.Data.OleDb.OleDbType.VarWChar, 50, STR_DBFIELDNAME_COMPANYROLE)})
        '
        'OleDbSelectCommand17
        '
        Me.OleDbSelectCommand17.CommandText = "SELECT CompanyID, CompanyRole FROM Companies_and_Roles"
        Me.OleDbSelectCommand17.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand16
        '
        Me.OleDbUpdateCommand16.CommandText = "UPDATE Companies_and_Roles SET CompanyID = ?, CompanyRole = ? WHERE (CompanyID = " & _
    "?) AND (CompanyRole = ?)"
        Me.OleDbUpdateCommand16.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand16.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYID, System.Data.OleDb.OleDbType.VarWChar, 36, STR_DBFIELDNAME_COMPANYID), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_COMPANYROLE, System.Data.OleDb.OleDbType.VarWChar, 50, STR_DBFIELDNAME_COMPANYROLE), New System.Data.OleDb.OleDbParameter("Original_CompanyID", System.Data.OleDb.OleDbType.VarWChar, 36, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYID, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_CompanyRole", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_COMPANYROLE, System.Data.DataRowVersion.Original, Nothing)})
        '
        'ProjectsDataSet
        '
        Me.ProjectsDataSet.DataSetName = "ProjectsDataSet"
        Me.ProjectsDataSet.Locale = New System.Globalization.CultureInfo("en-GB")
        Me.ProjectsDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProjectsView
        '
        Me.ProjectsView.Table = Me.ProjectsDataSet.Projects
        '
        'AIFormsInProjectAdapter
        '
        Me.AIFormsInProjectAdapter.DeleteCommand = Me.OleDbDeleteCommand18
        Me.AIFormsInProjectAdapter.InsertCommand = Me.OleDbInsertCommand18
        Me.AIFormsInProjectAdapter.SelectCommand = Me.OleDbSelectCommand18
        Me.AIFormsInProjectAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_PROJECTSFORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("DateCreated", "DateCreated"), New System.Data.Common.DataColumnMapping(STR_NODE_FORM_CODE, STR_NODE_FORM_CODE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMNO, STR_DBFIELDNAME_FORMNO), New System.Data.Common.DataColumnMapping("FormRef", "FormRef"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMSTATUS, STR_DBFIELDNAME_FORMSTATUS), New System.Data.Common.DataColumnMapping("FormTitle", "FormTitle"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_PROJECTID, STR_DBFIELDNAME_PROJECTID)})})
        Me.AIFormsInProjectAdapter.UpdateCommand = Me.OleDbUpdateCommand18
        '
        'OleDbDeleteCommand18
        '
        Me.OleDbDeleteCommand18.CommandText = resources.GetString("OleDbDeleteCommand18.CommandText")
        Me.OleDbDeleteCommand18.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand18.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("IsNull_DateCreated", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormStatus", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormTitle", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbInsertCommand18
        '
        Me.OleDbInsertCommand18.CommandText = "INSERT INTO `Projects_and_Forms` (`DateCreated`, `FormCode`, `FormNo`, `FormRef`," & _
    " `FormStatus`, `FormTitle`, `ProjectID`) VALUES (?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand18.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand18.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.[Date], 0, "DateCreated"), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.[Integer], 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMSTATUS, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_FORMSTATUS), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_PROJECTID)})
        '
        'OleDbSelectCommand18
        '
        Me.OleDbSelectCommand18.CommandText = resources.GetString("OleDbSelectCommand18.CommandText")
        Me.OleDbSelectCommand18.Connection = Me.OleDbConnection1
        Me.OleDbSelectCommand18.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.WChar, 36, STR_DBFIELDNAME_PROJECTID)})
        '
        'OleDbUpdateCommand18
        '
        Me.OleDbUpdateCommand18.CommandText = resources.GetString("OleDbUpdateCommand18.CommandText")
        Me.OleDbUpdateCommand18.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand18.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.[Date], 0, "DateCreated"), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.[Integer], 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMSTATUS, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_FORMSTATUS), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_PROJECTID), New System.Data.OleDb.OleDbParameter("IsNull_DateCreated", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormStatus", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormTitle", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'AiCostTracking1
        '
        Me.AiCostTracking1.DataSetName = "AICostTracking"
        Me.AiCostTracking1.Locale = New System.Globalization.CultureInfo("en-GB")
        Me.AiCostTracking1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FormsInProjectAdapter2
        '
        Me.FormsInProjectAdapter2.DeleteCommand = Me.OleDbCommand1
        Me.FormsInProjectAdapter2.InsertCommand = Me.OleDbCommand2
        Me.FormsInProjectAdapter2.SelectCommand = Me.OleDbCommand3
        Me.FormsInProjectAdapter2.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_PROJECTSFORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("DateCreated", "DateCreated"), New System.Data.Common.DataColumnMapping(STR_NODE_FORM_CODE, STR_NODE_FORM_CODE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMNO, STR_DBFIELDNAME_FORMNO), New System.Data.Common.DataColumnMapping("FormRef", "FormRef"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMSTATUS, STR_DBFIELDNAME_FORMSTATUS), New System.Data.Common.DataColumnMapping("FormTitle", "FormTitle"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_PROJECTID, STR_DBFIELDNAME_PROJECTID)})})
        Me.FormsInProjectAdapter2.UpdateCommand = Me.OleDbCommand4
        '
        'OleDbCommand1
        '
        Me.OleDbCommand1.CommandText = resources.GetString("OleDbCommand1.CommandText")
        Me.OleDbCommand1.Connection = Me.OleDbConnection1
        Me.OleDbCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("IsNull_DateCreated", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormStatus", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormTitle", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand2
        '
        Me.OleDbCommand2.CommandText = "INSERT INTO `Projects_and_Forms` (`DateCreated`, `FormCode`, `FormNo`, `FormRef`," & _
    " `FormStatus`, `FormTitle`, `ProjectID`) VALUES (?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbCommand2.Connection = Me.OleDbConnection1
        Me.OleDbCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.[Date], 0, "DateCreated"), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.[Integer], 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMSTATUS, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_FORMSTATUS), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_PROJECTID)})
        '
        'OleDbCommand3
        '
        Me.OleDbCommand3.CommandText = "SELECT     DateCreated, FormCode, FormNo, FormRef, FormStatus, FormTitle, Proj" & _
    "ectID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         Projects_and_Forms" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (ProjectID = ?)"
        Me.OleDbCommand3.Connection = Me.OleDbConnection1
        Me.OleDbCommand3.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.WChar, 36, STR_DBFIELDNAME_PROJECTID)})
        '
        'OleDbCommand4
        '
        Me.OleDbCommand4.CommandText = resources.GetString("OleDbCommand4.CommandText")
        Me.OleDbCommand4.Connection = Me.OleDbConnection1
        Me.OleDbCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("DateCreated", System.Data.OleDb.OleDbType.[Date], 0, "DateCreated"), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.[Integer], 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMSTATUS, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_FORMSTATUS), New System.Data.OleDb.OleDbParameter("FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, "FormTitle"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_PROJECTID), New System.Data.OleDb.OleDbParameter("IsNull_DateCreated", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_DateCreated", System.Data.OleDb.OleDbType.[Date], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DateCreated", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormStatus", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormStatus", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMSTATUS, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormTitle", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormTitle", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormTitle", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'FormRefInProjectAdapter
        '
        Me.FormRefInProjectAdapter.DeleteCommand = Me.OleDbCommand5
        Me.FormRefInProjectAdapter.InsertCommand = Me.OleDbCommand6
        Me.FormRefInProjectAdapter.SelectCommand = Me.OleDbCommand7
        Me.FormRefInProjectAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", STR_DBTABLENAME_PROJECTSFORMS, New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping(STR_NODE_FORM_CODE, STR_NODE_FORM_CODE), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_FORMNO, STR_DBFIELDNAME_FORMNO), New System.Data.Common.DataColumnMapping("FormRef", "FormRef"), New System.Data.Common.DataColumnMapping(STR_DBFIELDNAME_PROJECTID, STR_DBFIELDNAME_PROJECTID)})})
        Me.FormRefInProjectAdapter.UpdateCommand = Me.OleDbCommand8
        '
        'OleDbCommand5
        '
        Me.OleDbCommand5.CommandText = "DELETE FROM `Projects_and_Forms` WHERE (((? = 1 AND `FormCode` IS NULL) OR (`For" & _
    "mCode` = ?)) AND ((? = 1 AND `FormNo` IS NULL) OR (`FormNo` = ?)) AND (`FormRef`" & _
    " = ?) AND (`ProjectID` = ?))"
        Me.OleDbCommand5.Connection = Me.OleDbConnection1
        Me.OleDbCommand5.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("IsNull_FormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand6
        '
        Me.OleDbCommand6.CommandText = "INSERT INTO `Projects_and_Forms` (`FormCode`, `FormNo`, `FormRef`, `ProjectID`) V" & _
    "ALUES (?, ?, ?, ?)"
        Me.OleDbCommand6.Connection = Me.OleDbConnection1
        Me.OleDbCommand6.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.[Integer], 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_PROJECTID)})
        '
        'OleDbCommand7
        '
        Me.OleDbCommand7.CommandText = "SELECT     FormCode, FormNo, FormRef, ProjectID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         Projects_and_Forms" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (ProjectID = ?) AND (Fo" & _
    "rmCode = ?) AND (FormNo = ?) "
        Me.OleDbCommand7.Connection = Me.OleDbConnection1
        Me.OleDbCommand7.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.WChar, 36, STR_DBFIELDNAME_PROJECTID), New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.WChar, 20, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.[Integer], 0, STR_DBFIELDNAME_FORMNO)})
        '
        'OleDbCommand8
        '
        Me.OleDbCommand8.CommandText = resources.GetString("OleDbCommand8.CommandText")
        Me.OleDbCommand8.Connection = Me.OleDbConnection1
        Me.OleDbCommand8.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(STR_NODE_FORM_CODE, System.Data.OleDb.OleDbType.VarWChar, 0, STR_NODE_FORM_CODE), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_FORMNO, System.Data.OleDb.OleDbType.[Integer], 0, STR_DBFIELDNAME_FORMNO), New System.Data.OleDb.OleDbParameter("FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, "FormRef"), New System.Data.OleDb.OleDbParameter(STR_DBFIELDNAME_PROJECTID, System.Data.OleDb.OleDbType.VarWChar, 0, STR_DBFIELDNAME_PROJECTID), New System.Data.OleDb.OleDbParameter("IsNull_FormCode", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormCode", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_NODE_FORM_CODE, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("IsNull_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, True, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormNo", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_FORMNO, System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_FormRef", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FormRef", System.Data.DataRowVersion.Original, Nothing), New System.Data.OleDb.OleDbParameter("Original_ProjectID", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), STR_DBFIELDNAME_PROJECTID, System.Data.DataRowVersion.Original, Nothing)})
        '
        'ProjectStore
        '
        Me.Controls.Add(Me.Label1)
        Me.Name = "ProjectStore"
        CType(Me.AddressBookDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectsView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AiCostTracking1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
