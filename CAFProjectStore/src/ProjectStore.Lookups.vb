Imports CAFgen
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Text
Imports System.Xml
Imports System.Security.Cryptography
Imports CAFgenConsts.modLogonStatus
Imports CaltaDor
Imports CAFgenConsts.modPublicEnumerations
Imports CAFgenConsts.modFormInstances
Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts
Imports CAFgenConsts.modDB
Imports CAFgenConsts.modFileNames
Imports CAFgen.modFolderManager
Imports CAFgenConsts.modCrypto
Imports CAFgenConsts.modValidationFunctions
Imports Altova.Types

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

#Region " Methods "

    ''' <summary>
    ''' Upgrade the database to 2.3.0 - including new demo data pulled in
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpgradeDatabaseTo2016Int(ByVal strCurrentDatabaseVersion As String, _
            Optional ByVal cmd As OleDbCommand = Nothing, Optional ByVal dbname As String = "")

        ' This is read before the Try. A missing issuer row therefore throws straight to the
        ' caller without a rollback, and it happens before this method opens its own transaction.
        Dim objIssuer As ContactType = GlobalIssuer
        ' Every status report of this upgrade uses 46. Only the failure report differs, with -1.
        Dim intPercentComplete As Integer = 100
        intPercentComplete = 46

        ' A command passed in must already carry an open transaction on OleDbConnection1. This
        ' method commits or rolls it back and closes the connection either way, so the caller
        ' cannot add more work to it afterwards.
        If cmd Is Nothing Then
            'Open the database
            Connect(dbname)

            cmd = OleDbConnection1.CreateCommand
            cmd.Transaction = OleDbConnection1.BeginTransaction
        End If

        RaiseEvent UpgradeDatabaseStatusReport("Database upgrade to 2.3.0 started...", intPercentComplete)

        Try

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Forms table...", intPercentComplete)

            'Upgrade Forms table
            Try
                'Create FormDescriptor for each form and insert for each inside Forms table (adding ContractType field at the same time)
                Dim objDOM As New CaltaDorType
                BuildFormDOM16(objDOM)
                ' This is the last zero-based index, so the loop visits every form. An empty DOM
                ' gives -1 and the loop does not run.
                Dim count As Integer = objDOM.GetFormCount - 1
                Dim dt As New DataTable
                With FormsAdapter
                    ' Both commands the adapter runs here must join the upgrade transaction,
                    ' because OLE DB refuses a command on a connection with a pending local
                    ' transaction unless the command carries that transaction. No rows are changed
                    ' or removed, so only these two commands are used.
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                    ' Fill leaves the loaded rows Unchanged, so the Update below sends only the
                    ' rows added in the loop, through the InsertCommand. With ID as the primary
                    ' key, adding a form code that is already stored throws, and the whole upgrade
                    ' rolls back.
                    .Fill(dt)
                    Dim pk(0) As DataColumn
                    pk(0) = dt.Columns(STR_DBFIELDNAME_ID)
                    dt.PrimaryKey = pk

                    Dim i As Integer
                    'Insert the ContractType into the Forms table
                    For i = 0 To count
                        'Set up the schema module instance for the form
                        Dim newTypeFormDom As New CaltaDorType
                        ' Each form is wrapped alone in a fresh DOM, so OuterXml, stored as
                        ' Content, holds just that form. FormDescriptor below reads it as the
                        ' first child of the document element.
                        newTypeFormDom.AddForm(objDOM.GetFormAt(i))
                        'Build form variables
                        Dim strFormCode As String = newTypeFormDom.GetForm.GetFormCode.ToString
                        Dim strXML As String = newTypeFormDom.getDOMNode.OuterXml.ToString

                        Dim doc As New XmlDocument
                        doc.LoadXml(strXML)
                        Dim form As New FormDescriptor(doc.DocumentElement.FirstChild)

                        'Set up data row
                        Dim r As DataRow = dt.NewRow

                        r(STR_DBFIELDNAME_ID) = strFormCode
                        r(STR_DBFIELDNAME_CONTENT) = strXML

                        Dim strContForm As String = ""
                        Dim strshortFormCode As String = ""
                        GetContractTypeAndShortFormCode(strFormCode, strContForm, strshortFormCode)
                        r(STR_DBFIELDNAME_CONTRACTTYPE) = strContForm
                        r(STR_DBFIELDNAME_SHORTFORMCODE) = strshortFormCode

                        r.Item("FormTitle") = form.GetFormTitle.ToString
                        r.Item("FormRef") = form.GetFormRef.ToString

                        'Add data row
                        dt.Rows.Add(r)

                    Next i

                    'Update the list
                    .Update(dt)

                    dt = Nothing
                End With

            Catch ex As Exception
                Throw ex
            End Try

            'Update Role Forms table
            UpgradeRoleForms(cmd, intPercentComplete)

            ' These two roles are marked as custom so they appear in GetCustomRoleForms, which
            ' filters on IsCustom=1.
            cmd.CommandText = "UPDATE [Role Forms] SET IsCustom = 1 WHERE (ID = '" & _
                CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR & "')"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "UPDATE [Role Forms] SET IsCustom = 1 WHERE (ID = '" & _
                CAFgenConsts.modPublicValues.STR_ROLENAME_ARCHITECT & "')"
            cmd.ExecuteNonQuery()

            'Add flags for IsDemo ($organisation and $user)
            cmd.CommandText = "ALTER TABLE [Companies] ADD [IsDemo] byte default 0"
            cmd.ExecuteNonQuery()

            ' Rows that existed before the column was added are set here, rather than relying on
            ' the column default for them.
            cmd.CommandText = "UPDATE [Companies] SET IsDemo = 0 "
            cmd.ExecuteNonQuery()

            'Remove existing demo jobs and replace with current versions
            RemoveDemoJobs(cmd)

            'Pull in current version of demo jobs complete with data
            PullInDemoJobs(CAFgenConsts.modPublicValues.GlobalResourcesPath, cmd, objIssuer)

            'Change the database version number
            SetDBVersionNumber(New System.Version(STR_VERSION_NUMBER), cmd)

            'Commit all changes
            cmd.Transaction.Commit()
            OleDbConnection1.Close()
            RaiseEvent UpgradeDatabaseStatusReport("Upgrade to 2.3.0 completed successfully.", intPercentComplete)

            'All done
        Catch ex As Exception
            ' Undoes the work done through the command's transaction before the connection is
            ' closed.
            cmd.Transaction.Rollback()
            OleDbConnection1.Close()
            ' A percentage of -1 tells listeners the upgrade failed.
            RaiseEvent UpgradeDatabaseStatusReport(STR_DATABASE_UPGRADE_FAILED, -1)
            Throw New ProjectStoreException("Failed to upgrade database to 2.3.0.", ex)

        End Try

    End Sub

    ''' <summary>
    ''' raised when the details of a company have changed
    ''' </summary>
    ''' <remarks></remarks>
    <CLSCompliant(False)> _
    Public Event CompanyDetailsChanged As CompanyDetailsChangedEventHandler


    ''' <summary>
    ''' Dataview of all projects stored in the app
    ''' </summary>
    ''' <param name="pType">the project type to filter on</param>
    ''' <returns>dataview of the projects filtered on the given project type</returns>
    ''' <remarks></remarks>
    Public Function GetProjects(ByVal pType As JobType) As DataView

        'create the datatable object from the database stored in MyConn
        Try

            ' A new table is made on each call, and the shared ProjectsView is rebound to it
            ' below.
            m_ProjectsTable = New DataTable(STR_DBTABLENAME_PROJECTS)
            ProjectsAdapter.Fill(m_ProjectsTable)
            'set primary key as 'Job Ref' to allow removal of a datarow from the Inprogress table when a job is imported back into the app
            Dim pk(0) As DataColumn
            pk(0) = m_ProjectsTable.Columns(STR_DBFIELDNAME_ID)
            m_ProjectsTable.PrimaryKey = pk

            Dim drRow As DataRow
            For Each drRow In m_ProjectsTable.Rows

                ' The stored contract type carries "05". A 2011 or 2016 revision shows it with
                ' "11" or "16" instead, e.g. "MW 05" with revision "2011" becomes "MW 11". Replace
                ' changes every "05" in the text, and only the in-memory row is changed here.
                If Not String.IsNullOrEmpty(drRow.Item(STR_DBFIELDNAME_CONTRACTREV).ToString) Then
                    If drRow.Item(STR_DBFIELDNAME_CONTRACTREV).ToString = "2011" Then
                        drRow.Item(STR_DBFIELDNAME_CONTRACTTYPE) = drRow.Item(STR_DBFIELDNAME_CONTRACTTYPE).ToString.Replace("05", "11")
                    End If
                End If

                If Not String.IsNullOrEmpty(drRow.Item(STR_DBFIELDNAME_CONTRACTREV).ToString) Then
                    If drRow.Item(STR_DBFIELDNAME_CONTRACTREV).ToString = "2016" Then
                        drRow.Item(STR_DBFIELDNAME_CONTRACTTYPE) = drRow.Item(STR_DBFIELDNAME_CONTRACTTYPE).ToString.Replace("05", "16")
                    End If
                End If

            Next

            'set the dataview to table filtered on job type
            ProjectsView.Table = m_ProjectsTable
            ' Filters on the enum's integer value, so ProjectType must be stored as a number.
            ProjectsView.RowFilter = "ProjectType=" & CInt(pType)

        Catch ex As Exception
            ' Dropped so no half-filled table is kept after a failed read.
            m_ProjectsTable = Nothing

            Throw New ProjectStoreException("Could not read job details", ex)
        End Try

        Return ProjectsView

    End Function


    ''' <summary>
    ''' Accessor for RoleForms datatable which stores the permissions list for eah role/form combination
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>this also sets the primary key used to locate appropriate perms list from role/formcode combination</remarks>
    Public ReadOnly Property GetRoleForms(Optional ByVal getFreshCopy As Boolean = False) As DataTable
        Get
            Try
                ' Loaded once and reused until a caller asks for a fresh copy.
                If m_RoleFormsTable Is Nothing Or getFreshCopy Then
                    m_RoleFormsTable = New DataTable("RoleFormsTable")
                    RoleFormsAdapter.Fill(m_RoleFormsTable)
                    'set primary key 
                    Dim pk(0) As DataColumn
                    pk(0) = m_RoleFormsTable.Columns(STR_DBFIELDNAME_ID)
                    ' ID is the key, with one row per role/form combination.
                    m_RoleFormsTable.PrimaryKey = pk
                End If

            Catch ex As Exception
                m_RoleFormsTable = Nothing
                Throw New ProjectStoreException("Could not read job details", ex)
            End Try

            Return m_RoleFormsTable
        End Get
    End Property

    ''' <summary>
    ''' Dataview  of the RoleForms datatable which stores the permissions list for each role/form combination
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>this also sets the primary key used to locate appropriate perms list from role/formcode combination</remarks>
    Public ReadOnly Property GetCustomRoleForms() As DataView
        Get
            Dim rolesTable As New DataTable("CustomRoleFormsTable")
            Try
                RoleFormsAdapter.Fill(rolesTable)
                'set primary key 
                Dim pk(0) As DataColumn
                pk(0) = rolesTable.Columns(STR_DBFIELDNAME_ID)
                rolesTable.PrimaryKey = pk
                ' Each read fills a new table and rebinds the one shared view, so callers holding
                ' that view see the new rows too.
                m_CustomRoleFormsView.Table = rolesTable
                m_CustomRoleFormsView.RowFilter = "IsCustom=1"
            Catch ex As Exception
                rolesTable = Nothing
                Throw New ProjectStoreException("Could not read job details", ex)
            End Try

            Return m_CustomRoleFormsView

        End Get
    End Property

    ''' <summary>
    ''' Accessor for a specific RoleFormType created from the Content field of the Roles1 database 
    ''' </summary>
    ''' <value>a formID located by the row[ID] field of the Roles1 database.</value>
    ''' <returns>RoleFormType object</returns>
    ''' <remarks>the app stores permissions lists inside the content field of rows of a database table, there is one row
    ''' for each role/form combination.  These rows are referred to as role form objects and are generated and can be modified 
    ''' using the PermissionsManager and stored back to the database.  They are also packaged in the .cot user config template for import into another
    ''' ACE organisation.  They are loaded into memory in a RoleFormsDOM during app startup and used for access control in the app.</remarks>
    Public ReadOnly Property GetRoleForm(ByVal roleFormID As String) As RoleFormType
        Get
            Dim rolesTable As New DataTable
            RoleFormAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = roleFormID
            RoleFormAdapter.Fill(rolesTable)

            ' Returns Nothing when no row matches, whereas GlobalIssuer and ContractForm throw
            ' instead.
            If rolesTable.Rows.Count > 0 Then
                Dim strXml As String = rolesTable.Rows(0).Item(STR_DBFIELDNAME_CONTENT)
                Dim doc As New XmlDocument
                doc.LoadXml(strXml)
                ' Content holds an XML document whose document element wraps the role form as its
                ' first child.
                Return New CaltaDor.RoleFormType(doc.DocumentElement.FirstChild)
            Else
                Return Nothing
            End If

        End Get
    End Property

    ''' <summary>
    ''' Accessor for a specific form type created from the Content field of the Forms1 database table
    ''' </summary>
    ''' <value>project id and formID located by the row[formRef] field of the Forms1 database.</value>
    ''' <returns>FormType object</returns>
    ''' <remarks></remarks>
    Private ReadOnly Property GetForm(ByVal projectid As String, ByVal formID As String) As CaltaDor.FormType
        Get
            ' GetFormsInProject refills one shared table, so a table it returned earlier for
            ' another project now holds this project's forms.
            Dim formsTable As DataTable = Me.GetFormsInProject(projectid)
            Dim dv As New DataView
            dv.Table = formsTable

            dv.RowFilter = "FormRef=" & formID


            If dv.Count > 0 Then
                Dim strXml As String = dv.Item(0).Item(STR_DBFIELDNAME_CONTENT)
                Dim doc As New XmlDocument
                doc.LoadXml(strXml)
                Return New CaltaDor.FormType(doc.DocumentElement.FirstChild)
            Else
                Return Nothing
            End If

        End Get
    End Property


    ''' <summary>
    ''' Creates and fills a DataTable with details of all contract forms in the ContractForms table
    ''' </summary>
    ''' <returns>DataTable containing all the contract forms</returns>
    ''' <remarks></remarks>
    Public Function GetContractForms() As DataTable
        ' A new table is made on every call, unlike the cache kept by ContractForm.
        Dim dtContractForms As New DataTable
        Try
            ContractFormsAdapter.Fill(dtContractForms)
            Return dtContractForms
        Catch ex As Exception
            Throw New ProjectStoreException("Error reading Contract Forms table", ex)
        End Try
    End Function

    ''' <summary>
    ''' Datatable of all companies in the address book
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property GetCompanies() As DataTable
        Get
            Try
                ' Reloads the address book on each access, so CompanyCount also reads it afresh.
                GetAddressBook()
                Return Me.AddressBookDataSet.Companies
            Catch ex As Exception
                Throw New ProjectStoreException("Error reading companies data", ex)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Datatable of all contacts of a company
    ''' </summary>
    ''' <param name="companyID">the ID of the company</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCompanyContacts(ByVal companyID As String) As DataTable
        Try
            Dim dtContacts As New DataTable
            With CompanyContactsAdapter
                .SelectCommand.Parameters(STR_DBFIELDNAME_COMPANYID).Value = companyID
                .Fill(dtContacts)
            End With
            Return dtContacts
        Catch ex As Exception
            Throw New ProjectStoreException("Error reading contacts data", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the version number stored in the database
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Version() As System.Version
        Get
            Try
                Dim strSQL As String = "SELECT [Version Number] FROM [Admin]"
                ' The connection is opened if needed and left open afterwards.
                If OleDbConnection1.State <> ConnectionState.Open Then
                    OleDbConnection1.Open()
                End If
                Dim versionCmd As New OleDbCommand(strSQL, OleDbConnection1)
                Dim strVersion As String
                Dim reader As OleDbDataReader = versionCmd.ExecuteReader
                ' Only the first row of Admin is read.
                If reader.HasRows AndAlso reader.Read Then
                    strVersion = reader.GetString(0)
                Else
                    Throw New ProjectStoreException("Error reading version information", Nothing)
                End If
                reader.Close()
                ' The stored text must have at least major and minor parts, e.g. "2.3.0". A single
                ' number such as "2" makes System.Version throw.
                Return New System.Version(strVersion)
            Catch ex As Exception
                Throw New ProjectStoreException("Error reading version information", ex)
            End Try
        End Get
    End Property


#Region "InstructionItemTypes"


    ''' <summary>
    ''' retrieve the datatable containing a list of the InstructionItemTypes - note that we do this once only at start
    ''' This returns a shared datatable
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property GetInstructionItemTypes() As DataTable
        Get
            ' Cached until InstructionTypeDirty is set. The flag is cleared only after a
            ' successful reload, and a failed reload leaves the cache empty so the next read tries
            ' again.
            If m_InstructionTypesTable Is Nothing OrElse InstructionTypeDirty = True Then

                Try
                    m_InstructionTypesTable = New DataTable
                    InstructionTypesAdapter.Fill(m_InstructionTypesTable)
                    Dim pk(0) As DataColumn
                    pk(0) = m_InstructionTypesTable.Columns(STR_DBFIELDNAME_ID)
                    m_InstructionTypesTable.PrimaryKey = pk
                    InstructionTypeDirty = False
                Catch ex As Exception
                    m_InstructionTypesTable = Nothing
                    Throw New ProjectStoreException("Error reading Instruction Item Types", ex)
                End Try
            End If

            Return m_InstructionTypesTable
        End Get
    End Property

#End Region


#Region "Non-Critical Roles"

#End Region

    ''' <summary>
    ''' Datatable of all non-critical roles. Is a subset of the roles table
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property GetNonCriticalRoles() As DataTable

        Get
            Dim table As New DataTable
            table.Columns.Add(STR_DBFIELDNAME_ID)

            Try

                ' Reads the cached role forms, so a change made since the last fresh copy is not
                ' reflected. Matching rows are copied into a new table that has only the ID
                ' column.
                Dim result() As DataRow = (Me.GetRoleForms(False).Select("ID <> 'Issuer' AND ID <> 'Contractor' AND ID <> 'Employer' AND ID <> 'Sub-Contractor'"))

                For Each thisrow As DataRow In result
                    Dim thatrow As DataRow = table.NewRow
                    thatrow(STR_DBFIELDNAME_ID) = thisrow(STR_DBFIELDNAME_ID)
                    table.Rows.Add(thatrow)
                Next
            Catch ex As Exception
                Throw New ProjectStoreException("Error reading non-critical roles data", ex)
            End Try

            Return table
        End Get

    End Property

    ''' <summary>
    ''' Returns a contact type representing the global issuer, read from the database
    ''' </summary>
    ''' <value></value>
    ''' <returns>a contacttype object representing the global issuer contact</returns>
    ''' <remarks>the global issuer is a global contact in the GLOBALS table accessible from any organisation</remarks>
    <CLSCompliant(False)> _
    Public ReadOnly Property GlobalIssuer() As ContactType
        Get
            Dim dt As New DataTable
            IssuerAdapter.Fill(dt)
            ' Only the first row is used, and an empty result throws rather than returning
            ' Nothing.
            If dt.Rows.Count > 0 Then
                Dim strXml As String = dt.Rows(0).Item(STR_DBFIELDNAME_CONTENT)
                Dim doc As New XmlDocument
                doc.LoadXml(strXml)
                Return New ContactType(doc.DocumentElement.FirstChild)
            Else
                Throw New ProjectStoreException("Could not read issuer details", Nothing)
            End If

        End Get
    End Property

    ''' <summary>
    ''' Accessor to read a specific contract form
    ''' </summary>
    ''' <value>a form ID</value>
    ''' <returns>a contractFormType object</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ContractForm(ByVal FormID As String) As ContractFormType
        Get

            ' Filled once and never refreshed by this property.
            If m_ContractFormsTable Is Nothing Then
                Try
                    m_ContractFormsTable = New DataTable
                    ContractFormsAdapter.Fill(m_ContractFormsTable)
                    Dim pk(0) As DataColumn
                    pk(0) = m_ContractFormsTable.Columns(STR_DBFIELDNAME_ID)
                    m_ContractFormsTable.PrimaryKey = pk

                Catch ex As Exception
                    m_ContractFormsTable = Nothing
                    Throw New ProjectStoreException("Error Reading Contract Forms", ex)
                End Try
            End If

            ' Find uses the ID primary key set above, and an unknown ID throws.
            Dim drowCurrent As DataRow = m_ContractFormsTable.Rows.Find(FormID)
            If Not drowCurrent Is Nothing Then
                Dim strXml As String = drowCurrent.Item(STR_DBFIELDNAME_CONTENT)
                Dim doc As New XmlDocument
                doc.LoadXml(strXml)
                Return New ContractFormType(doc.DocumentElement.FirstChild)
            Else
                Throw New ProjectStoreException("Error finding Contract Form", Nothing)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the number of companies stored. Used when setting up the AIO.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CompanyCount() As Integer
        Get
            Return GetCompanies.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns the form ref given project, form code and sequence number.
    ''' </summary>
    ''' <param name="strProjectID"></param>
    ''' <param name="strFormCode"></param>
    ''' <param name="strSeqNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFormRef(ByVal strProjectID As String, _
                                ByVal strFormCode As String, _
                                ByVal strSeqNo As String) As String
        Dim dt As New DataTable
        With FormRefInProjectAdapter
            .SelectCommand.Parameters(STR_DBFIELDNAME_PROJECTID).Value = strProjectID
            .SelectCommand.Parameters(STR_NODE_FORM_CODE).Value = strFormCode
            .SelectCommand.Parameters(STR_DBFIELDNAME_FORMNO).Value = strSeqNo
            .Fill(dt)
            ' Zero matches and several matches both give an empty string.
            If dt.Rows.Count = 1 Then
                Return dt.Rows(0).Item("FormRef")
            Else
                Return ""
            End If
        End With

    End Function

    ''' <summary>
    ''' Returns all the forms in a projects
    ''' </summary>
    ''' <param name="strProjectID">the project ID for the project</param>
    ''' <returns>DataTable representing all of the forms in the project</returns>
    ''' <remarks></remarks>
    Public Function GetFormsInProject(ByVal strProjectID As String) As DataTable

        If m_FormsInProjectTable Is Nothing Then
            m_FormsInProjectTable = New DataTable
        End If
        Try
            FormsInProjectAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_PROJECTID).Value = strProjectID
            ' One table is reused for every project. Earlier results are cleared and refilled, and
            ' the same object is returned each time.
            m_FormsInProjectTable.Clear()

            FormsInProjectAdapter.Fill(m_FormsInProjectTable)

            ''set primary key 
            Dim pk(1) As DataColumn
            pk(0) = m_FormsInProjectTable.Columns(STR_DBFIELDNAME_PROJECTID)
            pk(1) = m_FormsInProjectTable.Columns("FormRef")
            ' The key is ProjectID plus FormRef.
            m_FormsInProjectTable.PrimaryKey = pk
        Catch ex As Exception
            ' On failure the table is dropped, and the next call makes a new one.
            m_FormsInProjectTable = Nothing
            Throw New ProjectStoreException("Error reading Forms in Project", ex)
        End Try


        Return m_FormsInProjectTable

    End Function

    ''' <summary>
    ''' Returns all the form details in a projects plus the clause that it is issued under.
    ''' </summary>
    ''' <param name="strProjectID">the project ID for the project</param>
    ''' <returns>DataTable representing all of the forms and clauses in the project</returns>
    ''' <remarks></remarks>
    Public Function GetFormsInProject2(ByVal strProjectID As String) As DataTable

        If m_FormsInProjectTable2 Is Nothing Then
            m_FormsInProjectTable2 = New DataTable
        End If
        Try
            FormsInProjectAdapter2.SelectCommand.Parameters(STR_DBFIELDNAME_PROJECTID).Value = strProjectID
            m_FormsInProjectTable2.Clear()

            FormsInProjectAdapter2.Fill(m_FormsInProjectTable2)

            ''set primary key 
            Dim pk(1) As DataColumn
            pk(0) = m_FormsInProjectTable2.Columns(STR_DBFIELDNAME_PROJECTID)
            pk(1) = m_FormsInProjectTable2.Columns("FormRef")
            m_FormsInProjectTable2.PrimaryKey = pk
        Catch ex As Exception
            m_FormsInProjectTable2 = Nothing
            Throw New ProjectStoreException("Error reading Forms in Project2", ex)
        End Try

        ' Order the forms
        Return OrderForms(m_FormsInProjectTable2)

    End Function

#Region "Architects Instructions"

    ''' <summary>
    ''' This procedure returns a dataset contain all the architects Instructions
    ''' in the project
    ''' The table is objAICT.Projects_and_Forms
    ''' </summary>
    ''' <param name="objActiveProject">current project</param>
    ''' <returns>dataset objAICT</returns>
    ''' <remarks></remarks>
    <CLSCompliant(False)> _
    Public Function GetArchitectsFormsInProject(ByVal objActiveProject As ProjectType) As AICostTracking

        Try
            ' One shared dataset is cleared and refilled, so a dataset returned by an earlier call
            ' changes too.
            AiCostTracking1.Clear()
            AIFormsInProjectAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_PROJECTID).Value = objActiveProject.GetProjectID.ToString
            AIFormsInProjectAdapter.Fill(AiCostTracking1.Projects_and_Forms)
            ' The select above keeps only the "Architects Instruction" title; the instructions the
            ' store writes under its other titles (the 2016 editions', the contract administrator's
            ' and the design and build one) are added to the same table.
            Dim daOtherTitles As New OleDbDataAdapter("SELECT DateCreated, FormCode, FormNo, FormRef, FormStatus, FormTitle, ProjectID FROM Projects_and_Forms WHERE (ProjectID = ?) AND (FormTitle IN (?, ?, ?))", OleDbConnection1)
            daOtherTitles.SelectCommand.Parameters.AddWithValue(STR_DBFIELDNAME_PROJECTID, objActiveProject.GetProjectID.ToString)
            For Each strTitle As String In {STR_FORMNAME_ACA_INSTRUCTION, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, STR_FORMNAME_INSTRUCTION_GENERIC}
                daOtherTitles.SelectCommand.Parameters.AddWithValue("FormTitle", strTitle)
            Next
            daOtherTitles.Fill(AiCostTracking1.Projects_and_Forms)
            GetArchitectsItemsInForm(objActiveProject)
            ' Marks every filled row Unchanged, so later edits can be told apart from the loaded
            ' data.
            AiCostTracking1.AcceptChanges()
        Catch ex As Exception
            ' Cleared so no partial cost-tracking data remains after a failure.
            AiCostTracking1.Clear()
            Throw New ProjectStoreException("Error retrieving Architects Instructions in Project", ex)
        End Try

        Return AiCostTracking1

    End Function

    ''' <summary>
    ''' This routine stores all Architects instruction 'ItemDetails in the AICT DataSet.Items table
    ''' 
    ''' </summary>
    ''' <param name="objActiveProject">Project object</param>
    ''' <remarks></remarks>
    Private Sub GetArchitectsItemsInForm(ByVal objActiveProject As ProjectType)

        Dim objFL As FormLibType
        Dim objAI As ArchitectsInstructionType

        Try
            ' Issued instructions are added before draft ones, and both libraries go into the same
            ' Items table.
            If objActiveProject.GetContract.HasIssuedForms Then
                'Has an Issued Mixed Forms Library
                objFL = objActiveProject.GetContract.GetIssuedForms()
                With objFL
                    For fIDX = 0 To (.GetArchitectsInstructionCount - 1)
                        objAI = .GetArchitectsInstructionAt(fIDX)
                        'Issued Form (no draft) so go get the rest of the Items details
                        GetItemDetails(objAI, objActiveProject)

                    Next
                End With

                objFL = Nothing

            End If

            If objActiveProject.GetContract.HasDraftForms Then
                'Has a Draft Mixed Forms Library
                objFL = objActiveProject.GetContract.GetDraftForms()
                With objFL
                    For fIDX = 0 To (.GetArchitectsInstructionCount - 1)
                        objAI = .GetArchitectsInstructionAt(fIDX)
                        'Get Draft AI details
                        GetItemDetails(objAI, objActiveProject)

                    Next
                End With

                objFL = Nothing

            End If

        Catch ex As Exception
            Throw New ProjectStoreException("Error reading Architects Items in this form", ex)
        End Try
    End Sub

    ''' <summary>
    ''' This routine stores the item details for a giben AI in the AICT.Items table
    ''' </summary>
    ''' <param name="objAI">Architects instruction</param>
    ''' <param name="objActiveProject">Project Object</param>
    ''' <remarks></remarks>
    Private Sub GetItemDetails(ByVal objAI As ArchitectsInstructionType, ByVal objActiveProject As ProjectType)

        Try
            For idx = 0 To (objAI.GetItemsCount - 1)
                Dim resRow As AICostTracking.ItemsRow = AiCostTracking1.Items.NewRow
                resRow.Item("FormRef") = objAI.GetForm.GetFormRef.ToString
                resRow.Item(STR_DBFIELDNAME_PROJECTID) = objActiveProject.GetProjectID.ToString
                Dim objAIItem As ItemType = objAI.GetItemsAt(idx)
                resRow.Item(STR_NUMBER) = objAIItem.GetNumber.ToString
                resRow.Item(STR_TYPE) = objAIItem.GetInstructionItemType.ToString
                If objAIItem.HasTitle Then
                    resRow.Item(STR_TITLE) = objAIItem.GetTitle.ToString
                    ' Title and TitleHtml get the same text. A missing title leaves both as empty
                    ' strings, not Null.
                    resRow.Item(STR_TITLE_HTML) = resRow.Item(STR_TITLE)
                Else
                    resRow.Item(STR_TITLE) = ""
                    resRow.Item(STR_TITLE_HTML) = ""
                End If

                If objAIItem.HasDesc Then
                    resRow.Item(STR_DESC) = objAIItem.GetDesc.ToString
                    resRow.Item(STR_DESC_HTML) = resRow.Item(STR_DESC)
                Else
                    resRow.Item(STR_DESC) = ""
                    resRow.Item(STR_DESC_HTML) = ""
                End If

                If objAIItem.HasAddition Then
                    resRow.Item(STR_ADDITION) = objAIItem.GetAddition.GetAmount.Value
                End If
                If objAIItem.HasOmission Then
                    resRow.Item(STR_OMISSION) = objAIItem.GetOmission.GetAmount.Value
                End If

                ' Detailed cost figures win. When they are present, only the estimated, claimed
                ' and agreed parts that exist are set. Otherwise the plain omission amount stands
                ' as the estimate: an omission of 500 with no cost omission gives an
                ' omit-estimated value of 500 and leaves claimed and agreed unset.
                If objAIItem.HasCostOmission Then
                    If objAIItem.GetCostOmission.HasEstimated Then
                        resRow.Item(STR_OMIT_ESTIMATED) = objAIItem.GetCostOmission.GetEstimated.GetAmount.Value
                    End If
                    If objAIItem.GetCostOmission.HasClaimed Then
                        resRow.Item(STR_OMIT_CLAIMED) = objAIItem.GetCostOmission.GetClaimed.GetAmount.Value
                    End If
                    If objAIItem.GetCostOmission.HasAgreed Then
                        resRow.Item(STR_OMIT_AGREED) = objAIItem.GetCostOmission.GetAgreed.GetAmount.Value
                    End If
                ElseIf objAIItem.HasOmission Then
                    resRow.Item(STR_OMIT_ESTIMATED) = objAIItem.GetOmission.GetAmount.Value
                End If

                ' Additions follow the same rule as omissions above.
                If objAIItem.HasCostAddition Then
                    If objAIItem.GetCostAddition.HasEstimated Then
                        resRow.Item(STR_ADD_ESTIMATED) = objAIItem.GetCostAddition.GetEstimated.GetAmount.Value
                    End If
                    If objAIItem.GetCostAddition.HasClaimed Then
                        resRow.Item(STR_ADD_CLAIMED) = objAIItem.GetCostAddition.GetClaimed.GetAmount.Value
                    End If
                    If objAIItem.GetCostAddition.HasAgreed Then
                        resRow.Item(STR_ADD_AGREED) = objAIItem.GetCostAddition.GetAgreed.GetAmount.Value
                    End If
                ElseIf objAIItem.HasAddition Then
                    resRow.Item(STR_ADD_ESTIMATED) = objAIItem.GetAddition.GetAmount.Value
                End If

                AiCostTracking1.Items.AddItemsRow(resRow)
                objAIItem = Nothing

            Next
        Catch ex As Exception
            Throw New ProjectStoreException("Error setting Architects Items in this form", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns HTML formated EXCHANGE Draft AI Number
    ''' </summary>
    ''' <param name="objAI">Architects Instruction</param>
    ''' <returns>number as a string</returns>
    ''' <remarks></remarks>
    Private Function GetAISequenceNumber(ByVal objAI As ArchitectsInstructionType) As String

        ' A draft number of 0 counts as no draft number, and the sequence number is returned
        ' instead.
        If objAI.HasDraftNumber AndAlso objAI.GetDraftNumber.Value <> 0 Then
            Return objAI.GetDraftNumber.Value
        Else
            Return objAI.GetSeqNumber.Value
        End If

    End Function

#End Region

    Public Function IsDesignAndBuild(ByVal vstrContractForm As String) As Boolean

        Dim blnIsDesignAndBuild As Boolean = False

        Select Case vstrContractForm
            ' This is an exact string match, and the 2016 form is matched by its literal "DB 16".
            Case STR_CONTRACTFORM_DB05, "DB 16"

                blnIsDesignAndBuild = True

            Case Else

                blnIsDesignAndBuild = False

        End Select

        Return blnIsDesignAndBuild

    End Function

    Public Function IsMinorWorks11(ByVal vstrContractForm As String, ByVal vstrContractRev As String) As Boolean

        Dim blnIsMinorWorks11 As Boolean = False

        Select Case vstrContractForm

            Case STR_CONTRACTFORM_MW05, STR_CONTRACTFORM_MWD05, STR_CONTRACTFORM_MWSCOT05, _
                STR_CONTRACTFORM_MWDSCOT05

                ' The forms named by these constants count only when the revision is "2011", e.g.
                ' MW 05 with revision "2016" gives False.
                If vstrContractRev = "2011" Then
                    blnIsMinorWorks11 = True
                End If


                ' 2016 minor works:

            Case "MW 16", "MWD 16", "MW/SCOT 16", _
                "MWD/SCOT 16"

                ' The 16 forms count whatever revision is passed, so this also returns True for
                ' 2016 minor works.
                blnIsMinorWorks11 = True

                ' Not minor works at all:

            Case Else

                blnIsMinorWorks11 = False

        End Select

        Return blnIsMinorWorks11

    End Function

#End Region

End Class
