' Creates a new OleDb project database and checks an existing one, and keeps a contract's recall
' details up to date. CreateNewDatabase makes an empty file through an ADOX catalog and then calls
' CreateBaseTables. CreateBaseTables opens OleDbConnection1 and runs every step through one
' OleDbCommand and its transaction: the Make*Table helpers build the schema, the issuer is
' written, then the Forms, Contract Forms, Instruction Item Types and Role Forms rows are built
' from DOMs and saved through data adapters enlisted in that transaction. Stored procedures and
' demo jobs come next, then a commit, or a rollback on any failure. CheckDatabaseValidity compares
' the stored version with STR_VERSION_NUMBER. GetJobIsRecallable, SetJobIsRecallable,
' GetLastIssuedForm and IsInterim decide whether a contract is recallable and which issued form it
' would go back to.
Option Explicit On

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports Altova
Imports Altova.Exceptions
Imports Altova.Types

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

    'Database Field Names
    'NB field names are also hard coded in the forms adapter table def

    Private Function BuildRoleFormDOM() As CaltaDor.CaltaDorType

        ' Builds one DOM with a role form for each of twelve built-in roles. They are added in the
        ' fixed order below, and CreateBaseTables writes Role Forms rows in that same order.
        Dim objThisDOM As CaltaDor.CaltaDorType
        Dim objRole As CaltaDor.Role
        Dim objRoleForm As CaltaDor.RoleFormType

        Try

            objThisDOM = New CaltaDor.CaltaDorType

            'Issuer
            objRoleForm = New CaltaDor.RoleFormType
            ' Each block starts from a fresh RoleFormType holding a single Role. AddRoleFormForms
            ' returns the form with its forms attached, and that returned object, not the
            ' original, is what goes into the DOM.
            objRole = New CaltaDor.Role(STR_ROLENAME_ISSUER)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Employer
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_EMPLOYER)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Contractor
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_CONTRACTOR)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Sub contractor
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_SUBCONTRACTOR)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Clerk of Works
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_CLERKOFWORKS)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'ME Consultant
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_MECONSULTANT)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Planning Supervisor
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_PLANNING_SUPERVISOR)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Quantity Surveyor
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_QUANTITY_SURVEYOR)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Structural Engineer
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_STRUCTURAL_ENGINEER)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'EmployerAgent
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_EMPLOYER_AGENT)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Architect
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_ARCHITECT)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            'Principal Designer
            objRoleForm = New CaltaDor.RoleFormType
            objRole = New CaltaDor.Role(STR_ROLENAME_PRINCIPAL_DESIGNER)
            objRoleForm.AddRole(objRole)
            objRoleForm = AddRoleFormForms(objRoleForm)
            objThisDOM.AddRoleForm(objRoleForm)

            Return objThisDOM

        Catch objException As Exception

            ' A failure yields Nothing instead of a partial DOM. CreateBaseTables calls
            ' GetRoleFormCount on the result, so the error shows up there and the whole creation
            ' rolls back.
            Return Nothing
        End Try

    End Function

    Private Sub MakeAdminTable(ByVal cmd As OleDbCommand)


        cmd.CommandType = CommandType.Text

        ' AddOptionsFieldsIntoAdminTable reuses this command to add more Admin columns, so it must
        ' run after the CREATE has executed.
        cmd.CommandText = "CREATE TABLE [Admin] ([ID] string(36), [Version Number] Text(50), [Serial Prefix] Text(50), [Serial Number] Text(50)) "

        cmd.ExecuteNonQuery()
        AddOptionsFieldsIntoAdminTable(cmd)

    End Sub


    Private Sub MakeCustomLogoTable(ByVal cmd As OleDbCommand)

        cmd.CommandType = CommandType.Text
        ' The primary key is added by a separate ALTER after the CREATE. Companies and Projects
        ' follow the same two-step pattern.
        cmd.CommandText = "CREATE TABLE [Custom Logos] ([ID] string(36), [Binary] memo)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Custom Logos] ALTER COLUMN [ID] string (36) CONSTRAINT idKey PRIMARY KEY"
        cmd.ExecuteNonQuery()

    End Sub

    Private Sub MakeUsersTable(ByVal cmd As OleDbCommand)


        cmd.CommandType = CommandType.Text
        cmd.CommandText = "CREATE TABLE [Users] ([ID] Text(50), [Machine ID] Text(50), [Record ID] Text(50), [Record Type] Text(50), [Time Last Used] Text(50))"

        cmd.ExecuteNonQuery()

        ' The new table is passed straight to UpgradeUsersTable on the same command and
        ' transaction, so any changes it makes are part of this creation.
        UpgradeUsersTable(cmd)

    End Sub

    Private Sub MakeCompaniesTable(ByVal cmd As OleDbCommand)

        cmd.CommandType = CommandType.Text
        ' ID is made the primary key right after creation. The extra columns are added afterwards,
        ' one statement each.
        cmd.CommandText = "CREATE TABLE [Companies] ([ID] string(36), [Content] memo) "

        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Companies] ALTER COLUMN [ID] string (36) CONSTRAINT idKey PRIMARY KEY"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "ALTER TABLE [Companies] ADD [CompanyName] string (40)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Companies] ADD [IsIssuer] byte"
        cmd.ExecuteNonQuery()

        'Is Demo
        cmd.CommandText = "ALTER TABLE [Companies] ADD [IsDemo] byte default 0"
        ' The default of 0 means rows inserted without IsDemo read back as 0.
        cmd.ExecuteNonQuery()

    End Sub

    Private Sub MakeProjectsTable(ByVal cmd As OleDbCommand)

        'this table is created when an implementation database is created
        cmd.CommandType = CommandType.Text
        ' ID is declared Text(36) here and then redeclared as string(36) with the idKey constraint
        ' a few statements later. That ALTER must come after the CREATE.
        cmd.CommandText = "CREATE TABLE [Projects] ([ID] Text(36), [Content] memo)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ADD [ProjectType] byte"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ALTER COLUMN [ID] string (36) CONSTRAINT idKey PRIMARY KEY"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ADD [FormOfContractType] string (20)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ADD [ContractReference] string (40)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ADD [WorksName] string (80)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ADD [LastEdited] date"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ADD [OutputDirectory] string(255)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ADD [IsRecallable] byte"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ADD [ContractVersion] string (4)"
        cmd.ExecuteNonQuery()

    End Sub

    Private Sub MakeFormsTable(ByVal cmd As OleDbCommand)

        cmd.CommandType = CommandType.Text
        ' CreateBaseTables fills the four added columns row by row, from each form's code and its
        ' FormDescriptor.
        cmd.CommandText = "CREATE TABLE [Forms] ([ID] Text(50), [Content] memo) "
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Forms] ADD [FormOfContractType] string (20)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Forms] ADD [ShortFormCode] string (10)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Forms] ADD [FormTitle] string (80)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Forms] ADD [FormRef] string (36)"
        cmd.ExecuteNonQuery()

    End Sub

    Private Sub MakeContractFormsTable(ByVal cmd As OleDbCommand)

        cmd.CommandType = CommandType.Text
        ' ID holds the form-of-contract type that CreateBaseTables takes from each contract form.
        ' Values must fit in 20 characters.
        cmd.CommandText = "CREATE TABLE [Contract Forms] ([ID] string(20), [Content] memo) "
        cmd.ExecuteNonQuery()

    End Sub

    Private Sub MakeInstructionTypesTable(ByVal cmd As OleDbCommand)

        'Instruction Types table
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "CREATE TABLE [Instruction Item Types] ([ID] Text(50), [Content] memo) "
        cmd.ExecuteNonQuery()

    End Sub

    Private Sub MakeRoleFormsTable(ByVal cmd As OleDbCommand)

        'Role Forms table
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "CREATE TABLE [Role Forms] ([ID] Text(50), [Content] memo) "
        cmd.ExecuteNonQuery()
        ' ID is widened from 50 to 128 characters right after the CREATE. Role names written as
        ' IDs by CreateBaseTables must fit within that.
        cmd.CommandText = "ALTER TABLE [Role Forms] ALTER COLUMN [ID] string (128)"
        cmd.ExecuteNonQuery()
        ' IsCustom is written as 0 for every built-in row. Only the Planning Supervisor and
        ' Architect rows are later set to 1.
        cmd.CommandText = "ALTER TABLE [Role Forms] ADD [IsCustom] byte"
        cmd.ExecuteNonQuery()

    End Sub

    Private Function CreateBaseTables(ByVal strDatasourceLocation As String, ByVal objIssuer As CaltaDor.ContactType) As Boolean

        ' All the work below shares one command whose Transaction is set here. The DDL helpers,
        ' CreateIssuer and the adapters all run inside it, so the single Commit or Rollback at the
        ' end covers whatever the provider includes in the transaction.
        Connect(strDatasourceLocation)
        ' The same total is passed with every status report, so listeners can show progress
        ' against it.
        Dim intNumberOfSteps As Integer = 10
        Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand
        cmd.Transaction = OleDbConnection1.BeginTransaction()
        cmd.CommandType = CommandType.Text
        Dim objNewDOM As CaltaDor.CaltaDorType
        Dim intIndex As Integer

        Try

            RaiseEvent UpgradeDatabaseStatusReport("Creating new database...", intNumberOfSteps)
            'Build a new DOM
            objNewDOM = New CaltaDor.CaltaDorType

            'Create Admin table
            MakeAdminTable(cmd)
            MakeCustomLogoTable(cmd)
            ' The insert names only the four original Admin columns: ID 1, version "2.3.0", prefix
            ' 'SNUM' and serial 1. Columns added by AddOptionsFieldsIntoAdminTable take whatever
            ' default the database gives them.
            Try
                'insert initial record
                cmd.CommandText = "INSERT INTO [Admin] ([ID], [Version Number], [Serial Prefix], [Serial Number] ) VALUES (1 ,'" & "2.3.0" & "', 'SNUM', 1 )"
                cmd.ExecuteNonQuery()
            Catch objException As Exception

                Throw objException

            End Try


            'Create table structures
            RaiseEvent UpgradeDatabaseStatusReport("Creating new database tables...", intNumberOfSteps)
            ' SetPrimaryKeys runs last because it needs every table already created. The three
            ' Make*And*Table helpers receive False as their second argument.
            MakeUsersTable(cmd)
            MakeProjectsTable(cmd)
            MakeProjectsAndFormsTable(cmd, False)
            MakeCompaniesTable(cmd)
            MakeCompaniesAndRolesTable(cmd, False)
            MakeCompaniesAndContactsTable(cmd, False)
            MakeRoleFormsTable(cmd)
            MakeFormsTable(cmd)
            MakeInstructionTypesTable(cmd)
            MakeContractFormsTable(cmd)
            SetPrimaryKeys(cmd)

            'Write the DOMs into them
            RaiseEvent UpgradeDatabaseStatusReport("Creating issuer...", intNumberOfSteps)

            Dim strContent As String
            Dim strID As String

            Try
                'NOTE:  Need to create the issuer BEFORE any information about the issuer in the Role Forms table can be added
                strID = objIssuer.GetGlobalID.ToString
                strContent = objIssuer.getDOMNode().OuterXml.ToString
                ' The issuer is written using the open transaction, so a later failure also undoes
                ' this insert along with the rest.
                CreateIssuer(objIssuer, cmd.Transaction)

            Catch objException As Exception

                Throw objException

            End Try


            'Forms
            RaiseEvent UpgradeDatabaseStatusReport("Creating Forms table...", intNumberOfSteps)
            Dim FormDataTable As DataTable
            Dim FormDataRow As DataRow

            Try
                ' BuildFormDOM(False) supplies the built-in forms. The count is reduced by one
                ' because the loop uses it as the last index, so an empty DOM gives -1 and the
                ' loop body never runs.
                objNewDOM = BuildFormDOM(False)
                Dim intNumberOfForms As Integer = objNewDOM.GetFormCount - 1

                FormDataTable = New DataTable
                With FormsAdapter
                    ' OleDb requires every command on a connection with a pending local
                    ' transaction to carry that transaction. Without these assignments, Fill and
                    ' Update would raise an error.
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                    ' Fill on the freshly created, empty table returns no rows but adds its
                    ' columns to the DataTable. That is what makes the column names below
                    ' resolvable.
                    FormsAdapter.Fill(FormDataTable)
                End With

                Dim objKeys(0) As DataColumn
                objKeys(0) = FormDataTable.Columns.Item(STR_DBFIELDNAME_ID)
                ' With ID as the DataTable key, a second form with the same code makes Rows.Add
                ' throw. The outer Catch then rolls back the whole creation.
                FormDataTable.PrimaryKey = objKeys
                For intIndex = 0 To intNumberOfForms

                    ' Each form is wrapped alone in a new CaltaDorType, so Content holds one form
                    ' under its own root element instead of the whole library.
                    Dim objNewCaltaDorType As New CaltaDor.CaltaDorType
                    objNewCaltaDorType.AddForm(objNewDOM.GetFormAt(intIndex))
                    strID = objNewCaltaDorType.GetForm.GetFormCode.ToString
                    strContent = objNewCaltaDorType.getDOMNode().OuterXml.ToString
                    Dim XMLDocument As New Xml.XmlDocument
                    'this could be optimized...?
                    XMLDocument.LoadXml(strContent)
                    ' The serialised XML is parsed again so that a FormDescriptor can be built
                    ' from the root's first child, the single form just added. Title and ref are
                    ' read from that descriptor.
                    Dim objForm = New CaltaDor.FormDescriptor(XMLDocument.DocumentElement.FirstChild)

                    FormDataRow = FormDataTable.NewRow
                    FormDataRow.Item(STR_DBFIELDNAME_ID) = strID
                    FormDataRow.Item(STR_DBFIELDNAME_CONTENT) = strContent

                    Dim strContractType As String = ""
                    Dim strShortFormCode As String = ""
                    ' Both strings start empty and are passed with the form code to
                    ' GetContractTypeAndShortFormCode. Whatever they hold afterwards is written
                    ' into the contract-type and short-code columns.
                    GetContractTypeAndShortFormCode(strID, strContractType, strShortFormCode)

                    FormDataRow.Item(STR_DBFIELDNAME_CONTRACTTYPE) = strContractType
                    FormDataRow.Item(STR_DBFIELDNAME_SHORTFORMCODE) = strShortFormCode

                    FormDataRow.Item("FormTitle") = objForm.GetFormTitle.ToString
                    FormDataRow.Item("FormRef") = objForm.GetFormRef.ToString

                    FormDataTable.Rows.Add(FormDataRow)

                Next

                ' Update sends each added row through the adapter's InsertCommand, within the
                ' shared transaction.
                FormsAdapter.Update(FormDataTable)

                FormDataTable = Nothing

            Catch objException As Exception

                Throw objException

            End Try


            'ContractForms
            RaiseEvent UpgradeDatabaseStatusReport("Creating Contract Forms table...", intNumberOfSteps)
            Dim ContractFormDataTable As DataTable
            Dim ContractFormDataRow As DataRow

            Try
                ' An empty string is passed to BuildContractFormDOM here. Each contract form in
                ' the result becomes one row keyed by its form-of-contract type.
                objNewDOM = BuildContractFormDOM("")
                Dim intNumberOfForms As Integer = objNewDOM.GetContractFormCount - 1

                ContractFormDataTable = New DataTable
                With ContractFormsAdapter
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                    ContractFormsAdapter.Fill(ContractFormDataTable)
                End With

                Dim objKeys(0) As DataColumn
                objKeys(0) = ContractFormDataTable.Columns.Item(STR_DBFIELDNAME_ID)
                ContractFormDataTable.PrimaryKey = objKeys

                For intIndex = 0 To intNumberOfForms

                    Dim objNewCaltaDorType As New CaltaDor.CaltaDorType

                    objNewCaltaDorType.AddContractForm(objNewDOM.GetContractFormAt(intIndex))
                    ' The ID column is string(20), so each form-of-contract type must fit within
                    ' 20 characters.
                    strID = objNewCaltaDorType.GetContractForm.GetFormOfContractType.ToString
                    strContent = objNewCaltaDorType.getDOMNode().OuterXml.ToString

                    ContractFormDataRow = ContractFormDataTable.NewRow
                    ContractFormDataRow.Item(STR_DBFIELDNAME_ID) = strID
                    ContractFormDataRow.Item(STR_DBFIELDNAME_CONTENT) = strContent
                    ContractFormDataTable.Rows.Add(ContractFormDataRow)

                Next

                ContractFormsAdapter.Update(ContractFormDataTable)

                ContractFormDataTable = Nothing

            Catch objException As Exception

                Throw objException

            End Try


            'InstructionTypes
            RaiseEvent UpgradeDatabaseStatusReport("Creating Instruction Types table...", intNumberOfSteps)

            Dim InstructionTypesDataTable As DataTable
            Dim InstructionTypesDataRow As DataRow

            Try

                objNewDOM = BuildInstructionTypesDOM()
                Dim intNumberOfInstructionTypes As Integer = objNewDOM.GetGlobalInstructionItemTypeCount - 1
                InstructionTypesDataTable = New DataTable
                With InstructionTypesAdapter
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                    ' Unlike the Forms and Contract Forms adapters, this one and the Role Forms
                    ' adapter also enlist their UpdateCommand in the transaction.
                    .UpdateCommand.Transaction = cmd.Transaction
                    InstructionTypesAdapter.Fill(InstructionTypesDataTable)
                End With

                Dim objKeys(0) As DataColumn
                objKeys(0) = InstructionTypesDataTable.Columns.Item(STR_DBFIELDNAME_ID)
                InstructionTypesDataTable.PrimaryKey = objKeys

                For intIndex = 0 To intNumberOfInstructionTypes

                    Dim objNewCaltaDorType As New CaltaDor.CaltaDorType

                    objNewCaltaDorType.AddGlobalInstructionItemType(objNewDOM.GetGlobalInstructionItemTypeAt(intIndex))
                    ' The ID is the ToString of the single global instruction item type held by
                    ' the wrapper, and Content is its wrapped XML.
                    strID = objNewCaltaDorType.GetGlobalInstructionItemType.ToString
                    strContent = objNewCaltaDorType.getDOMNode().OuterXml.ToString

                    InstructionTypesDataRow = InstructionTypesDataTable.NewRow
                    InstructionTypesDataRow.Item(STR_DBFIELDNAME_ID) = strID
                    InstructionTypesDataRow.Item(STR_DBFIELDNAME_CONTENT) = strContent
                    InstructionTypesDataTable.Rows.Add(InstructionTypesDataRow)

                Next

                InstructionTypesAdapter.Update(InstructionTypesDataTable)

                InstructionTypesDataTable = Nothing

            Catch objException As Exception

                Throw objException

            End Try


            'Role forms
            RaiseEvent UpgradeDatabaseStatusReport("Creating Role Forms table...", intNumberOfSteps)

            Dim dtbRoleForms As DataTable
            Dim dtrRoleForm As DataRow

            Try

                dtbRoleForms = New DataTable
                With RoleFormsAdapter
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                    .UpdateCommand.Transaction = cmd.Transaction
                    RoleFormsAdapter.Fill(dtbRoleForms)
                End With

                Dim objKeys(0) As DataColumn
                objKeys(0) = dtbRoleForms.Columns.Item(STR_DBFIELDNAME_ID)
                dtbRoleForms.PrimaryKey = objKeys
                ' The role-form DOM is built after Fill, so an empty or failed build only stops
                ' the process once the adapter is already prepared.
                objNewDOM = BuildRoleFormDOM()
                Dim intMax As Integer = objNewDOM.GetRoleFormCount - 1

                For intIndex = 0 To intMax

                    Dim objNewCaltaDorType As New CaltaDor.CaltaDorType

                    objNewCaltaDorType.AddRoleForm(objNewDOM.GetRoleFormAt(intIndex))
                    ' The row ID is the role's text. This is what lets the later UPDATE statements
                    ' find the Planning Supervisor and Architect rows by name.
                    strID = objNewCaltaDorType.GetRoleForm.GetRole.ToString
                    strContent = objNewCaltaDorType.getDOMNode().OuterXml.ToString

                    dtrRoleForm = dtbRoleForms.NewRow
                    dtrRoleForm.Item(STR_DBFIELDNAME_ID) = strID
                    dtrRoleForm.Item(STR_DBFIELDNAME_CONTENT) = strContent
                    dtrRoleForm.Item(STR_DBISCUSTOM) = 0
                    dtbRoleForms.Rows.Add(dtrRoleForm)

                Next

                RoleFormsAdapter.Update(dtbRoleForms)

                dtbRoleForms = Nothing

            Catch objException As Exception

                Throw objException

            End Try

            RaiseEvent UpgradeDatabaseStatusReport("Creating stored procedures...", intNumberOfSteps)

            ' Stored procedures are created only after all tables and seed rows exist, still on
            ' the same command and transaction.
            CreateStoredProcedures(cmd)

            RaiseEvent UpgradeDatabaseStatusReport("Creating demo jobs...", intNumberOfSteps)
            'write the demo jobs
            PullInDemoJobs(GlobalResourcesPath, cmd, objIssuer)

            ' These updates run after the Role Forms rows have been saved and after the demo jobs,
            ' flipping IsCustom from 0 to 1 for two roles only.
            cmd.CommandText = "UPDATE [Role Forms] SET IsCustom = 1 WHERE (ID = '" & STR_ROLENAME_PLANNING_SUPERVISOR & "')"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE [Role Forms] SET IsCustom = 1 WHERE (ID = '" & STR_ROLENAME_ARCHITECT & "')"
            cmd.ExecuteNonQuery()

            RaiseEvent UpgradeDatabaseStatusReport("Committing changes...", intNumberOfSteps)

            ' The commit comes before Close. Closing the connection with the transaction still
            ' pending would discard the work instead.
            cmd.Transaction.Commit()

            OleDbConnection1.Close()

            RaiseEvent UpgradeDatabaseStatusReport("Database created successfully.", intNumberOfSteps)

            Return True

        Catch oException As Exception


            ' Any failure in the steps above, including exceptions rethrown by the inner Catch
            ' blocks, lands here. The transaction is rolled back, the connection closed, and the
            ' original error kept as the inner exception.
            cmd.Transaction.Rollback()

            OleDbConnection1.Close()

            Throw New ProjectStoreException("Failed to create database.", oException)

        End Try

    End Function

    <CLSCompliant(False)>
    Public Function CreateNewDatabase(ByVal strDatasourceLocation As String, ByVal objIssuer As CaltaDor.ContactType) As Boolean

        ' Creates a new CA database

        Try

            ' ADOX creates the empty database file from the provider connection string. The
            ' returned connection is closed by late binding so that it is released before
            ' CreateBaseTables opens the file through OleDbConnection1.
            Dim objCatalogConnection As Object = New ADOX.Catalog().Create(ConnectionString(strDatasourceLocation))
            VB.CallByName(objCatalogConnection, "Close", VB.CallType.Method)

            If CreateBaseTables(strDatasourceLocation, objIssuer) Then

                Return True

            Else

                Return False

            End If

        Catch oException As Exception

            ' Nothing is passed as the inner exception, so only the message text of the underlying
            ' failure is carried into this exception.
            Throw New ProjectStoreException("CA Datastore creation at '" & strDatasourceLocation & "' failed: " & oException.Message, Nothing)


        End Try


    End Function

    Public Function CheckDatabaseValidity(ByVal dbLocation As String,
            ByRef strCurrentDatabaseVersion As String) As ProjectStoreState


        ' The checks run from cheapest to costliest. Missing file and read-only file are answered
        ' from the file system without opening any connection, and strCurrentDatabaseVersion is
        ' left unchanged on those early returns.
        If IO.File.Exists(dbLocation) = False Then

            Return ProjectStoreState.DatabaseFileDoesNotExist

        End If


        Dim objFileInfo As New IO.FileInfo(dbLocation)

        'CHECK THE DATABASE FILE IS NOT READ ONLY

        If objFileInfo.IsReadOnly Then
            Return ProjectStoreState.DatabaseNotWritable

        End If

        ' An open connection cannot have its ConnectionString changed, so an already-open store is
        ' reported rather than reused.
        If OleDbConnection1.State <> ConnectionState.Closed Then
            Return ProjectStoreState.DatabaseAlreadyOpen

        End If

        OleDbConnection1.ConnectionString = ConnectionString(dbLocation)

        'CHECK THE DATABASE IS NOT CORRUPT OR IN SOME WEIRD STATE WITH ITS ADMIN TABLE

        Dim objDatabaseVersion As System.Version

        ' The exception thrown inside this Try is caught by its own Catch. A failed Open and a
        ' connection that opens but is not in the Open state both return DatabaseInvalid.
        Try
            OleDbConnection1.Open()
            If OleDbConnection1.State <> ConnectionState.Open Then

                Throw New ProjectStoreException("Unable to open the database " & dbLocation, Nothing)
            End If

        Catch e As Exception

            Return ProjectStoreState.DatabaseInvalid

        End Try

        ' Version is read while the connection is still open, and the connection is closed before
        ' the comparison.
        objDatabaseVersion = Me.Version

        strCurrentDatabaseVersion = objDatabaseVersion.ToString

        OleDbConnection1.Close()

        ' System.Version compares each part in turn, and a missing part counts as lower than 0. So
        ' 2.3.0 against 2.4 means an upgrade is required, 2.5 against 2.4 means the software needs
        ' updating, and 2.3.0 against 2.3 compares as greater.
        If objDatabaseVersion.CompareTo(New System.Version(STR_VERSION_NUMBER)) < 0 Then


            Return ProjectStoreState.DatabaseUpgradeRequired

        ElseIf objDatabaseVersion.CompareTo(New System.Version(STR_VERSION_NUMBER)) > 0 Then

            Return ProjectStoreState.SoftwareUpdateRequired


        Else

            'Database is fine and doesn't need upgrading

            Return ProjectStoreState.DatabaseUpToDate

        End If

    End Function

    Private Function GetJobIsRecallable(ByVal objContract As ContractType) As Boolean

        Try

            ' Only jobs that were not converted are examined. If reading the flag throws, the
            ' Catch leaves the function returning the Boolean default, False.
            If objContract.GetIsConvertedJob.Value = False Then

                Dim xmlLastIssuedForm As Xml.XmlNode = GetLastIssuedForm(objContract)

                ' The last-issued node is passed on, so SetJobIsRecallable takes the form ref and
                ' name from that node rather than from values already stored on the contract.
                If xmlLastIssuedForm Is Nothing = False Then

                    SetJobIsRecallable(True, objContract, xmlLastIssuedForm)
                    Return True

                Else

                    SetJobIsRecallable(False, objContract)
                    Return False

                End If

            Else

                'For converted projects we cannot guarantee that all data in the project is valid as the user may have made changes since the conversion
                SetJobIsRecallable(False, objContract)
                Return False

            End If

        Catch objException As Exception

            'Do Nothing

        End Try

    End Function

    <CLSCompliant(False)>
    Public Sub SetJobIsRecallable(ByVal blnIsRecallable As Boolean,
                                ByVal objContract As ContractType,
                                Optional ByVal xmlNodeLastIssuedForm As Xml.XmlNode = Nothing)

        Try

            ' Each optional element is removed before it is added, so the contract holds at most
            ' one IsRecallable, RecallableFormRef and RecallableFormName. When blnIsRecallable is
            ' False, only IsRecallable changes and the stored ref and name are left as they were.
            If objContract.HasIsRecallable Then objContract.RemoveIsRecallable()
            objContract.AddIsRecallable(New SchemaBoolean(blnIsRecallable))

            If blnIsRecallable Then

                Dim strFormRef, strFormTitle, strFormName As String

                'If a last issued form form was passed then use this instead of derving the last issued from from the project store
                'This is used when Cold Starting
                If xmlNodeLastIssuedForm Is Nothing = False Then

                    ' FormRef and FormTitle are attributes on the Form child of the issued-form
                    ' node. The sequence number is a separate child node.
                    Dim xmlFormNode As Xml.XmlNode = GetXMLChildNode(xmlNodeLastIssuedForm, STR_NODE_FORM)
                    strFormRef = GetXMLAttributeValue(xmlFormNode, "FormRef")
                    strFormTitle = GetXMLAttributeValue(xmlFormNode, "FormTitle")

                    ' For example, sequence number 7 and title "Interim Certificate" give the name
                    ' "7. Interim Certificate".
                    strFormName = GetXMLChildNodeValue(xmlNodeLastIssuedForm, STR_NODE_SEQUENCE_NUMBER) & ". " & strFormTitle

                Else

                    ' With no node supplied, the existing recallable ref and name are read back
                    ' and written again in place. Any exception here or elsewhere in this method
                    ' is swallowed, so earlier steps stay applied.
                    strFormRef = objContract.GetRecallableFormRef.ToString
                    strFormName = objContract.GetRecallableFormName.ToString

                End If

                If objContract.HasRecallableFormRef Then objContract.RemoveRecallableFormRef()
                objContract.AddRecallableFormRef(New SchemaString(strFormRef))

                If objContract.HasRecallableFormName Then objContract.RemoveRecallableFormName()
                objContract.AddRecallableFormName(New SchemaString(strFormName))

            End If

        Catch objException As Exception

        End Try

    End Sub

    Private Function GetLastIssuedForm(ByVal contract As CaltaDor.ContractType) As Xml.XmlNode

        ' Returns the final issued form, even if due to report failure for contractor then the final form issued is FR of R

        Dim xmlFinalFormIssuedNode As Xml.XmlNode
        Dim xmlIssuedFormsNode As Xml.XmlNode
        Dim objIssuedForms As FormLibType

        Try

            ' A contract without IssuedForms, an empty IssuedForms list, or any exception all
            ' return Nothing. GetJobIsRecallable treats Nothing as not recallable.
            If contract.HasIssuedForms Then

                objIssuedForms = contract.GetIssuedForms
                xmlIssuedFormsNode = objIssuedForms.getDOMNode()

                Dim intNumberOfForms As Integer = xmlIssuedFormsNode.ChildNodes.Count

                If intNumberOfForms > 0 Then

                    Dim xmlFormNode As Xml.XmlNode
                    Dim xmlChildFormNode As Xml.XmlNode
                    Dim strFormTitle As String

                    ' The last child of IssuedForms is the starting candidate. It is replaced only
                    ' when its title names one of the three forms below and the earlier node
                    ' passes IsInterim.
                    xmlFinalFormIssuedNode = xmlIssuedFormsNode.ChildNodes.Item(intNumberOfForms - 1)
                    xmlFormNode = GetXMLChildNode(xmlFinalFormIssuedNode, STR_NODE_FORM)
                    strFormTitle = GetXMLAttributeValue(xmlFormNode, "FormTitle")

                    'check to see if form that has just been issued is a final account form of which an interim certificate has also been issued
                    If strFormTitle = STR_FORMNAME_STATEMENT_OF_RETENTION Or strFormTitle = STR_FORMNAME_RECORD_OF_REIMBURSEMENT Then

                        ' For example, with five issued forms where the fifth is a Statement of
                        ' Retention, the fourth (index 3) is returned instead if it is interim.
                        xmlChildFormNode = xmlIssuedFormsNode.ChildNodes.Item(intNumberOfForms - 2)
                        If IsInterim(xmlChildFormNode) Then xmlFinalFormIssuedNode = xmlChildFormNode

                    ElseIf strFormTitle = STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT Then

                        ' A Statement of Reimbursement looks three back instead: with five forms,
                        ' index 2 is checked.
                        xmlChildFormNode = xmlIssuedFormsNode.ChildNodes.Item(intNumberOfForms - 3)
                        If IsInterim(xmlChildFormNode) Then xmlFinalFormIssuedNode = xmlChildFormNode

                    End If

                    Return xmlFinalFormIssuedNode

                Else

                    Return Nothing

                End If

            Else

                Return Nothing

            End If

        Catch objException As Exception

            Return Nothing
        End Try

    End Function

    Private Function IsInterim(ByVal xmlFormNode As Xml.XmlNode) As Boolean

        ' Parameter is a form node

        Dim xmlChildNode As Xml.XmlNode
        Dim strFormTitle As String

        ' The title is read from the FormTitle attribute of the node's Form child, the same place
        ' GetLastIssuedForm reads it from.
        xmlChildNode = GetXMLChildNode(xmlFormNode, STR_NODE_FORM)
        strFormTitle = GetXMLAttributeValue(xmlChildNode, "FormTitle")

        If InStr(strFormTitle, "Interim") Then  'note 5 forms names constain the word "Interim" - therefore need to check for final accounts forms FIRST

            ' InStr returns the 1-based position of "Interim", or 0 when it is absent. A title
            ' such as "Interim Certificate" gives 1, which converts to True, while no match leaves
            ' the result at its default, False.
            IsInterim = True

        End If

    End Function


End Class
