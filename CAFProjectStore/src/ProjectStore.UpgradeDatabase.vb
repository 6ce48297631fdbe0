' Upgrades a project database through OLE DB inside one transaction opened on OleDbConnection1. It
' adds columns, moves archive rows into Projects, creates new tables and stored procedures, then
' fills the new columns and link tables by parsing the XML held in the Content columns of Role
' Forms, Companies, Issuer and Projects. Every data adapter used has its commands assigned the
' shared transaction before it fills or updates. A project whose XML cannot be processed is
' written to a log file beside the database and deleted from Projects; any other failure rolls
' back, reports -1 and throws a wrapped ProjectStoreException. The steps must run in order,
' because each one reads columns or tables created or filled by an earlier one.
Imports CaltaDor
Imports CAFgenConsts
Imports System.Xml
Imports Altova
Imports Altova.Types
Imports ADOX
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

#Region "       Upgrade Database"
    ''' <summary>
    ''' dbname is a full database path here; it is passed to Connect and, on a per-project failure,
    ''' to CreateUpgradeLogFile to place the log. Every step runs on cmd or on adapters enlisted in
    ''' cmd.Transaction, because a command on an OLE DB connection with a pending local transaction
    ''' must carry that transaction before it can execute.
    ''' </summary>
    Public Sub UpgradeDatabase(ByVal dbname As String)
        Me.Connect(dbname) 'This time dbname is a full database path
        ' Every progress report in this method carries this operation ID; the failure report in
        ' the outer handler uses -1 instead.
        Dim intOperationID As Integer = 2
        ' The version is read before any schema change; it selects whether archive rows are moved
        ' and is later passed to UpgradeDatabaseTo2005.
        Dim ver As Version = Me.Version
        Dim cmd As OleDb.OleDbCommand = OleDbConnection1.CreateCommand
        cmd.Transaction = Me.OleDbConnection1.BeginTransaction
        RaiseEvent UpgradeDatabaseStatusReport("Database upgrade to 1.2.0 started...", intOperationID)
        Try
            RaiseEvent UpgradeDatabaseStatusReport("Upgrading archive data...", intOperationID)
            Me.SetPrimaryKeys(cmd)
            ' ProjectType must exist before the INSERT below, which writes 1 into it for every row
            ' copied from Archive.
            cmd.CommandText = "ALTER TABLE [Projects] ADD [ProjectType] byte"
            cmd.ExecuteNonQuery()
            Try
                ' Only versions whose text does not start with "1.0." copy Archive into Projects
                ' and drop Archive; for example "1.0.3" skips this block and "1.1.0" runs it.
                If ver.ToString.StartsWith("1.0.") = False Then
                    cmd.CommandText = "INSERT INTO Projects ( ID, Content, ProjectType )" _
                         & "SELECT Archive.ID, Archive.Content, 1 " _
                         & "FROM Archive"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "DROP TABLE Archive"
                    cmd.ExecuteNonQuery()
                End If
            Catch exDB As OleDb.OleDbException
                ' Only an OleDbException with this exact error code is ignored, and the upgrade
                ' then carries on as if the archive step had finished; any other database error is
                ' wrapped here and wrapped again by the outer handler.
                If exDB.ErrorCode = -2147217865 Then
                    'this is OK
                Else
                    Throw New ProjectStoreException("Could not upgrade archive data", exDB)
                End If
            End Try

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading table structure...", intOperationID)
            'Add a few columns
            cmd.CommandText = "ALTER TABLE [Companies] ADD [CompanyName] string (40)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE [Companies] ADD [IsIssuer] byte"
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

            cmd.CommandText = "ALTER TABLE [Forms] ADD [FormOfContractType] string (20)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE [Forms] ADD [ShortFormCode] string (10)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE [Forms] ADD [FormTitle] string (80)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE [Forms] ADD [FormRef] string (36)"
            cmd.ExecuteNonQuery()

            ' ID is widened to 128 characters, and IsCustom is set for every role form by the XML
            ' loop below.
            cmd.CommandText = "ALTER TABLE [Role Forms] ALTER COLUMN [ID] string (128)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE [Role Forms] ADD [IsCustom] byte"
            cmd.ExecuteNonQuery()

            ' Runs on the same command, so its changes belong to the same transaction and roll
            ' back with it.
            Me.UpgradeUsersTable(cmd)

            cmd.CommandText = "ALTER TABLE [Companies] ALTER COLUMN [ID] string (36) CONSTRAINT idKey PRIMARY KEY"
            cmd.ExecuteNonQuery()

            RaiseEvent UpgradeDatabaseStatusReport("Creating new tables...", intOperationID)
            ' The link tables are created before the adapters fill them, because the company,
            ' contact and project loops below add rows to them.
            Me.MakeProjectsAndFormsTable(cmd, True)
            Me.MakeCompaniesAndRolesTable(cmd, True)
            Me.MakeCompaniesAndContactsTable(cmd, True)
            Me.CreateStoredProcedures(cmd)


            RaiseEvent UpgradeDatabaseStatusReport("Upgrading forms data...", intOperationID)
            Dim datForms As New DataTable
            ' All four adapter commands are enlisted before Fill so that the later Update can also
            ' run inside the transaction.
            With Me.RoleFormsAdapter
                .InsertCommand.Transaction = cmd.Transaction
                .SelectCommand.Transaction = cmd.Transaction
                .UpdateCommand.Transaction = cmd.Transaction
                .DeleteCommand.Transaction = cmd.Transaction
                .Fill(datForms)
            End With

            ' The Content column is read separately through a reader; each row's XML decides its
            ' IsCustom value in datForms.
            cmd.CommandText = "SELECT ID, CONTENT, IsCustom FROM[Role Forms]"
            Dim dataReaderForms As OleDb.OleDbDataReader = cmd.ExecuteReader
            Dim dcForms(0) As DataColumn
            ' Rows.Find needs a primary key on the DataTable and throws without one, so ID is made
            ' the key before the loop.
            dcForms(0) = datForms.Columns.Item(STR_DBFIELDNAME_ID)
            datForms.PrimaryKey = dcForms

            Dim formROW As DataRow
            Dim strFormDetails As String
            Dim xmlFormDetails As XmlDocument

            While dataReaderForms.Read
                ' An ID from the reader with no matching row gives Nothing here, and the
                ' assignment below then throws into the outer handler, which rolls everything
                ' back.
                formROW = datForms.Rows.Find(dataReaderForms.Item(STR_DBFIELDNAME_ID))
                strFormDetails = dataReaderForms.Item(STR_DBFIELDNAME_CONTENT)
                xmlFormDetails = New XmlDocument
                xmlFormDetails.LoadXml(strFormDetails)
                ' IsCustom becomes 0 when the first child of the role form's root holds a form,
                ' and 1 when it does not.
                If New RoleFormType(xmlFormDetails.DocumentElement.FirstChild).HasForm Then
                    formROW.Item(STR_DBISCUSTOM) = 0
                Else
                    formROW.Item(STR_DBISCUSTOM) = 1
                End If
            End While
            ' The reader is closed before the adapter update so that the command and connection
            ' are free for other statements.
            dataReaderForms.Close()
            dataReaderForms = Nothing
            RoleFormsAdapter.Update(datForms)

            datForms = Nothing

            '''''''''''''NEW FORMS TABLE CONTENT
            Try
                ' The Forms table is emptied and rebuilt with exactly one row for each form
                ' returned by BuildFormDOM(True).
                cmd.CommandText = "DELETE FROM [Forms]"
                cmd.ExecuteNonQuery()

                Dim dom As CaltaDorType = New CaltaDorType
                dom = BuildFormDOM(True)

                ' The limit is the count minus one; with zero forms the loop does not run and
                ' Forms stays empty.
                Dim iFormTypelimit As Integer = dom.GetFormCount - 1
                Dim i As Integer
                Dim datFormTable As New DataTable
                With Me.FormsAdapter
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                End With
                Me.FormsAdapter.Fill(datFormTable)
                Dim dc(0) As DataColumn
                dc(0) = datFormTable.Columns.Item(STR_DBFIELDNAME_ID)
                datFormTable.PrimaryKey = dc
                For i = 0 To iFormTypelimit
                    ' Each form is wrapped alone in a new CaltaDorType, so the outer XML stored as
                    ' Content holds that single form. The XML is then parsed again so
                    ' FormDescriptor can read the title and ref from the root's first child.
                    Dim domProject As CaltaDorType = New CaltaDorType
                    domProject.AddForm(dom.GetFormAt(i))
                    Dim strFormCode As String = domProject.GetForm.GetFormCode.ToString
                    Dim strFormDetailsOUTER As String = domProject.getDOMNode.OuterXml.ToString
                    Dim xmlFormDetailsOUTER As XmlDocument = New XmlDocument
                    xmlFormDetailsOUTER.LoadXml(strFormDetailsOUTER)
                    Dim form As FormDescriptor = New FormDescriptor(xmlFormDetailsOUTER.DocumentElement.FirstChild)
                    formROW = datFormTable.NewRow
                    formROW.Item(STR_DBFIELDNAME_ID) = strFormCode
                    formROW.Item(STR_DBFIELDNAME_CONTENT) = strFormDetailsOUTER
                    Dim strContractType As String = ""
                    Dim strShortFormCode As String = ""
                    ' Both strings start empty and are written to the row after the call, so
                    ' whatever the call leaves in them is what gets stored.
                    GetContractTypeAndShortFormCode(strFormCode, strContractType, strShortFormCode)
                    formROW.Item(STR_DBFIELDNAME_CONTRACTTYPE) = strContractType
                    formROW.Item(STR_DBFIELDNAME_SHORTFORMCODE) = strShortFormCode
                    formROW.Item("FormTitle") = form.GetFormTitle.ToString
                    formROW.Item("FormRef") = form.GetFormRef.ToString
                    datFormTable.Rows.Add(formROW)
                Next
                Me.FormsAdapter.Update(datFormTable)
                datFormTable = Nothing
            Catch exb As Exception
                Throw exb
            End Try


            RaiseEvent UpgradeDatabaseStatusReport("Upgrading company details...", intOperationID)
            Dim datCompanys As New DataTable
            ' Every company's IsIssuer is cleared to 0 first, so after the steps below only the
            ' issuer row holds 1.
            Me.OleDbInsertCommand3.Transaction = cmd.Transaction
            Me.OleDbSelectCommand3.Transaction = cmd.Transaction
            Me.OleDbUpdateCommand3.Transaction = cmd.Transaction
            Me.OleDbDeleteCommand3.Transaction = cmd.Transaction
            Me.CompanysAdapter.Fill(datCompanys)
            Dim j As Integer
            For j = 0 To datCompanys.Rows.Count - 1
                datCompanys.Rows(j).Item(STR_DBFIELDNAME_ISSUER) = 0
            Next
            Me.CompanysAdapter.Update(datCompanys)

            'Get ID of Issuer and see if it is in CompaniesTable, if yes set that company row IsIssuer to true, if no add a saved copy of table into CompanyTable
            cmd.CommandText = "SELECT ID FROM Issuer"
            ' ExecuteScalar returns the first column of the first row, so if Issuer holds several
            ' rows, only the first ID is matched here.
            Dim strActiveIssuer As String = cmd.ExecuteScalar
            Dim dcompany(0) As DataColumn
            dcompany(0) = datCompanys.Columns.Item(STR_DBFIELDNAME_ID)
            datCompanys.PrimaryKey = dcompany
            Dim rowEntry As DataRow
            ' Find uses the ID key set just above. When the issuer is already a company, only its
            ' flag changes; otherwise the Issuer rows are copied into Companies.
            rowEntry = datCompanys.Rows.Find(strActiveIssuer)
            If rowEntry IsNot Nothing Then
                rowEntry.Item(STR_DBFIELDNAME_ISSUER) = 1
                Me.CompanysAdapter.Update(datCompanys)
            Else
                Me.AddIssuerIntoCompaniesTable(cmd, strActiveIssuer)
                ' The refill brings in the copied issuer row. Because datCompanys has a primary
                ' key, Fill refreshes rows with matching keys rather than duplicating them, so the
                ' contact loop's Find can locate the issuer.
                Me.CompanysAdapter.Fill(datCompanys)
            End If

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading company roles...", intOperationID)
            With Me.RolesForCompanysAdapter
                .SelectCommand.Transaction = cmd.Transaction
                .InsertCommand.Transaction = cmd.Transaction
                .UpdateCommand.Transaction = cmd.Transaction
                .DeleteCommand.Transaction = cmd.Transaction
            End With
            'We can't do it incrementally since if none of the tables have any rows in them, the command is 
            'no longer valid!
            Dim datCompanyRoles As New DataTable
            ' Filled once here, and later updated once with every role row the company loop adds.
            RolesForCompanysAdapter.Fill(datCompanyRoles)
            With Me.CompanyContactsAdapter
                .InsertCommand.Transaction = cmd.Transaction
                .SelectCommand.Transaction = cmd.Transaction
                .UpdateCommand.Transaction = cmd.Transaction
                .DeleteCommand.Transaction = cmd.Transaction
            End With

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading company contacts...", intOperationID)
            Try
                Dim datCompaniesAndContacts As New DataTable
                cmd.CommandText = "SELECT * FROM[Companies_and_Contacts]"
                ' The adapter's select command is swapped for cmd only long enough to fill the
                ' table, then restored. cmd's text is changed straight afterwards, and leaving it
                ' in place would leave the adapter pointing at a command that no longer selects
                ' this table.
                Me.CompanyContactsAdapter.SelectCommand = cmd
                Me.CompanyContactsAdapter.Fill(datCompaniesAndContacts)
                Me.CompanyContactsAdapter.SelectCommand = Me.OleDbSelectCommand6

                cmd.CommandText = "SELECT ID, CONTENT FROM[Companies]"
                Dim dataReaderCompanys As OleDb.OleDbDataReader = cmd.ExecuteReader
                Dim rowCompany As DataRow
                Dim strCompanyDetails As String
                Dim xmlCompanyDetails As XmlDocument
                Dim contactDOM As ContactType
                ' For each company the name is taken from its XML, and one link row is added per
                ' contact and per role. The company ID in those link rows comes from the XML's
                ' global ID, not from the reader's ID column.
                While dataReaderCompanys.Read
                    ' A company ID missing from datCompanys gives Nothing, and the next assignment
                    ' then throws, which rolls back the whole upgrade.
                    rowCompany = datCompanys.Rows.Find(dataReaderCompanys.Item(STR_DBFIELDNAME_ID))
                    strCompanyDetails = dataReaderCompanys.Item(STR_DBFIELDNAME_CONTENT)
                    xmlCompanyDetails = New XmlDocument
                    xmlCompanyDetails.LoadXml(strCompanyDetails)
                    contactDOM = New ContactType(xmlCompanyDetails.DocumentElement.FirstChild)
                    'Deal with company name
                    rowCompany.Item(STR_DBFIELDNAME_COMPANYNAME) = contactDOM.GetCompanyName.ToString
                    'Deal with Contacts
                    If contactDOM.HasContact Then
                        For intContactLoop As Integer = 0 To contactDOM.GetContactCount - 1
                            Dim rowCompaniesAndContacts As DataRow = datCompaniesAndContacts.NewRow
                            rowCompaniesAndContacts.Item(STR_DBFIELDNAME_COMPANYID) = contactDOM.GetGlobalID.ToString
                            rowCompaniesAndContacts.Item(STR_DBFIELDNAME_CONTACTNAME) = contactDOM.GetContactAt(intContactLoop).GetContactName.ToString
                            'add rows to Contacts Table
                            datCompaniesAndContacts.Rows.Add(rowCompaniesAndContacts)
                        Next
                    End If
                    'Deal with Roles
                    For intRolesLoop As Integer = 0 To contactDOM.GetCompanyRoleCount - 1
                        Dim rowCompaniess_and_Roles As DataRow = datCompanyRoles.NewRow
                        Try
                            rowCompaniess_and_Roles.Item(STR_DBFIELDNAME_COMPANYID) = contactDOM.GetGlobalID.ToString
                            rowCompaniess_and_Roles.Item(STR_DBFIELDNAME_COMPANYROLE) = contactDOM.GetCompanyRoleAt(intRolesLoop).ToString
                            datCompanyRoles.Rows.Add(rowCompaniess_and_Roles)
                        Catch exDB As OleDb.OleDbException
                            If exDB.ErrorCode = -2147217865 Then
                                'this is OK
                            Else
                                Throw New ProjectStoreException("Could not upgrade company roles data", exDB)
                            End If
                        End Try

                    Next
                End While

                ' The reader is closed before the three updates. Contacts and roles are written
                ' before the company rows that carry the new names and issuer flag.
                dataReaderCompanys.Close()
                dataReaderCompanys = Nothing
                CompanyContactsAdapter.Update(datCompaniesAndContacts)
                datCompaniesAndContacts = Nothing
                RolesForCompanysAdapter.Update(datCompanyRoles)
                datCompanyRoles = Nothing
                CompanysAdapter.Update(datCompanys)
                datCompanys = Nothing
            Catch exUpgradingCompanies As Exception
                Throw exUpgradingCompanies
            End Try

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading contact details...", intOperationID)
            ' Issuer can only be dropped here, after its ID has been read and, when needed, its
            ' rows have been copied into Companies.
            cmd.CommandText = "DROP TABLE Issuer"
            cmd.ExecuteNonQuery()

            Dim datProjects As New DataTable
            Me.OleDbInsertCommand1.Transaction = cmd.Transaction
            Me.OleDbSelectCommand1.Transaction = cmd.Transaction
            Me.OleDbUpdateCommand1.Transaction = cmd.Transaction
            Me.OleDbDeleteCommand1.Transaction = cmd.Transaction
            Me.ProjectsAdapter.Fill(datProjects)

            dcompany(0) = datProjects.Columns.Item(STR_DBFIELDNAME_ID)
            datProjects.PrimaryKey = dcompany


            RaiseEvent UpgradeDatabaseStatusReport("Upgrading project details...", intOperationID)
            Me.OleDbInsertCommand2.Transaction = cmd.Transaction
            Me.OleDbSelectCommand2.Transaction = cmd.Transaction
            Me.OleDbUpdateCommand2.Transaction = cmd.Transaction
            Me.OleDbDeleteCommand2.Transaction = cmd.Transaction

            Dim datProjectForms As New DataTable
            ' Existing project-form link rows are loaded once. Rows for every project are appended
            ' below and written in a single update after the loop.
            Me.ProjectsAndFormsAdapter.Fill(datProjectForms)
            Dim rowsProjects As DataRowCollection = datProjects.Rows
            ' ProjectAdapter selects a single project by its ID parameter, and all four of its
            ' commands share cmd's transaction.
            Me.ProjectAdapter.UpdateCommand.Transaction = cmd.Transaction
            Me.ProjectAdapter.SelectCommand.Transaction = Me.ProjectAdapter.UpdateCommand.Transaction
            Me.ProjectAdapter.InsertCommand.Transaction = Me.ProjectAdapter.UpdateCommand.Transaction
            Me.ProjectAdapter.DeleteCommand.Transaction = Me.ProjectAdapter.UpdateCommand.Transaction


            RaiseEvent UpgradeDatabaseStatusReport("Upgrading projects and forms details...", intOperationID)
            '12/03/08 -- Protect against corrupted XML database for job being upgraded, leave Job in a corrupted state. User will restore form last backup

            Dim strArrNotProcessed() As String = Nothing
            Dim intNumberOfProjectsNotProcessed As Integer = 0


            ' Each project is processed on its own. An exception inside the inner Try affects only
            ' that project, which is logged and later deleted, while the remaining projects
            ' continue.
            For i As Integer = 0 To rowsProjects.Count - 1
                Dim datTempTable As New DataTable
                ProjectAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = rowsProjects.Item(i).Item(STR_DBFIELDNAME_ID)
                Me.ProjectAdapter.Fill(datTempTable)
                ' This read sits before the inner Try, so a project row that cannot be loaded
                ' aborts the whole upgrade rather than being skipped.
                Dim strProjectDetails As String = datTempTable.Rows(0).Item(STR_DBFIELDNAME_CONTENT)

                Dim xmlProjectDetails As New XmlDocument
                ' The row count is recorded so the handler can remove only this project's link
                ' rows. For example, 10 rows before, then 3 drafts added and a failure on the 4th
                ' form, removes rows 12, 11 and 10 and restores the count to 10.
                Dim intFormRowsBefore As Integer = datProjectForms.Rows.Count
                Try
                    xmlProjectDetails.LoadXml(strProjectDetails)
                    Dim projectDOM As New ProjectType(xmlProjectDetails.DocumentElement.FirstChild)
                    ' The demo flag takes priority over the archive flag. When neither is present
                    ' and true, the project is stored as Normal.
                    If projectDOM.GetContract.HasIsDemoJob AndAlso projectDOM.GetContract.GetIsDemoJob.Value = True Then
                        datTempTable.Rows(0).Item(STR_DBFIELDNAME_PROJECTTYPE) = CInt(JobType.Demo)
                    ElseIf projectDOM.GetContract.HasIsArchivedJob AndAlso projectDOM.GetContract.GetIsArchivedJob.Value = True Then
                        datTempTable.Rows(0).Item(STR_DBFIELDNAME_PROJECTTYPE) = CInt(JobType.Archive)
                    Else
                        datTempTable.Rows(0).Item(STR_DBFIELDNAME_PROJECTTYPE) = CInt(JobType.Normal)
                    End If
                    datTempTable.Rows(0).Item(STR_DBFIELDNAME_CONTRACTTYPE) = projectDOM.GetContract.GetContractForm.GetFormOfContractType.ToString
                    datTempTable.Rows(0).Item(STR_DBFIELDNAME_CONTRACTREF) = projectDOM.GetContract.GetReference.ToString
                    datTempTable.Rows(0).Item(STR_DBFIELDNAME_WORKSNAME) = projectDOM.GetContract.GetWorks.GetCompanyName.ToString
                    datTempTable.Rows(0).Item(STR_DBFIELDNAME_EDITEDDATE) = projectDOM.GetContract.GetLastEdited.Value
                    datTempTable.Rows(0).Item(STR_DBFIELDNAME_OUTPUTDIRPROJECTS) = projectDOM.GetOutputDirectory.ToString
                    datTempTable.Rows(0).Item(STR_DBFIELDNAME_RECALL) = IIf(Me.GetJobIsRecallable(projectDOM.GetContract), 1, 0)
                    ' When the payment period is missing it is added to the DOM: 14 for the MW98
                    ' contract form and 28 for any other. This happens before Content is
                    ' serialized, so the stored XML includes it.
                    If projectDOM.GetContract.GetContractConditions.HasPeriodFinalDateOfPayment = False Then
                        If projectDOM.GetContract.GetContractForm.GetFormOfContractType.ToString = STR_CONTRACTFORM_MW98 Then
                            projectDOM.GetContract.GetContractConditions.AddPeriodFinalDateOfPayment(New SchemaInt(14))
                        Else
                            projectDOM.GetContract.GetContractConditions.AddPeriodFinalDateOfPayment(New SchemaInt(28))
                        End If
                    End If
                    ' OwnerDocument.OuterXml stores the whole document, not just the project node.
                    datTempTable.Rows(0).Item(STR_DBFIELDNAME_CONTENT) = projectDOM.getDOMNode.OwnerDocument.OuterXml
                    ' These strings are reused for every draft and issued form node, and each row
                    ' takes whatever SetFormDetails leaves in them for that node.
                    Dim strNodeFormRef As String = ""
                    Dim strNodeFormCode As String = ""
                    Dim strNodeFormTitle As String = ""
                    Dim strNodeFormNumber As String = ""
                    Dim strNodeFormCreatedDate As String = ""
                    Dim rowProjectForms As DataRow
                    ' One link row with draft status is added for each child node of DraftForms;
                    ' the issued block below does the same with issued status.
                    If projectDOM.GetContract.HasDraftForms Then
                        Dim elementsFordraftForms As XmlNodeList = projectDOM.GetContract.GetDraftForms.getDOMNode.ChildNodes
                        Dim nodeForm As XmlNode
                        For Each nodeForm In elementsFordraftForms
                            rowProjectForms = datProjectForms.NewRow
                            rowProjectForms.Item(STR_DBFIELDNAME_PROJECTID) = rowsProjects.Item(i).Item(STR_DBFIELDNAME_ID)
                            rowProjectForms.Item(STR_DBFIELDNAME_FORMSTATUS) = STR_DRAFT
                            Me.SetFormDetails(nodeForm, strNodeFormRef, strNodeFormCode, strNodeFormTitle, strNodeFormNumber, strNodeFormCreatedDate, False)
                            rowProjectForms.Item("FormRef") = strNodeFormRef
                            rowProjectForms.Item(STR_NODE_FORM_CODE) = strNodeFormCode
                            rowProjectForms.Item("FormTitle") = strNodeFormTitle
                            rowProjectForms.Item(STR_DBFIELDNAME_FORMNO) = strNodeFormNumber
                            ' ProcessDate keeps only the text before the first space whenever the
                            ' value as a whole is not recognised as a date.
                            rowProjectForms.Item("DateCreated") = ProcessDate(strNodeFormCreatedDate)
                            datProjectForms.Rows.Add(rowProjectForms)
                        Next
                    End If

                    If projectDOM.GetContract.HasIssuedForms Then
                        Dim elementsForIssuedForms As XmlNodeList = projectDOM.GetContract.GetIssuedForms.getDOMNode.ChildNodes
                        Dim nodeForm As XmlNode
                        For Each nodeForm In elementsForIssuedForms
                            rowProjectForms = datProjectForms.NewRow
                            rowProjectForms.Item(STR_DBFIELDNAME_PROJECTID) = rowsProjects.Item(i).Item(STR_DBFIELDNAME_ID)
                            rowProjectForms.Item(STR_DBFIELDNAME_FORMSTATUS) = STR_ISSUED
                            Me.SetFormDetails(nodeForm, strNodeFormRef, strNodeFormCode, strNodeFormTitle, strNodeFormNumber, strNodeFormCreatedDate, False)
                            rowProjectForms.Item("FormRef") = strNodeFormRef
                            rowProjectForms.Item(STR_NODE_FORM_CODE) = strNodeFormCode
                            rowProjectForms.Item("FormTitle") = strNodeFormTitle
                            rowProjectForms.Item(STR_DBFIELDNAME_FORMNO) = strNodeFormNumber
                            rowProjectForms.Item("DateCreated") = ProcessDate(strNodeFormCreatedDate)
                            datProjectForms.Rows.Add(rowProjectForms)
                        Next
                    End If

                    ' The project row is written only after all of its fields and form rows have
                    ' been built, so a project that fails keeps its original stored row until it
                    ' is deleted below.
                    Me.ProjectAdapter.Update(datTempTable)
                    xmlProjectDetails = Nothing
                    projectDOM = Nothing

                Catch exb As Exception
                    Dim strProjectID As String = rowsProjects.Item(i).Item(STR_DBFIELDNAME_ID)
                    For intFormRow As Integer = datProjectForms.Rows.Count - 1 To intFormRowsBefore Step -1
                        datProjectForms.Rows.RemoveAt(intFormRow)
                    Next
                    ' These columns hold the values set during this attempt if the failure came
                    ' after they were assigned, or the stored values otherwise; DBNull becomes an
                    ' empty string in the log.
                    Dim strProjectRef As String = IIf(IsDBNull(datTempTable.Rows(0).Item(STR_DBFIELDNAME_CONTRACTREF)), "", datTempTable.Rows(0).Item(STR_DBFIELDNAME_CONTRACTREF))
                    Dim strProjectTitle As String = IIf(IsDBNull(datTempTable.Rows(0).Item(STR_DBFIELDNAME_WORKSNAME)), "", datTempTable.Rows(0).Item(STR_DBFIELDNAME_WORKSNAME))
                    Me.CreateUpgradeLogFile(exb.Message, dbname, strProjectID, strProjectRef, strProjectTitle)
                    'create an array with all the invalid projects Job IDs
                    ReDim Preserve strArrNotProcessed(intNumberOfProjectsNotProcessed)
                    strArrNotProcessed(intNumberOfProjectsNotProcessed) = strProjectID
                    intNumberOfProjectsNotProcessed = intNumberOfProjectsNotProcessed + 1
                End Try


            Next
            ' A single update writes the link rows of every project that succeeded; the rows of
            ' failed projects were already removed in the handler.
            Me.ProjectsAndFormsAdapter.Update(datProjectForms)
            datProjectForms = Nothing
            If Not strArrNotProcessed Is Nothing Then
                Dim dtTempTable As New DataTable
                ' dtTempTable is reused for each ID. After Update, the deleted row is gone from
                ' the table, so the next Fill leaves only the newly loaded project at Rows(0). For
                ' example, A is filled, deleted and updated, then B is filled and becomes Rows(0).
                For j = 0 To strArrNotProcessed.Length - 1
                    'delete the row in the Project Table
                    Me.ProjectAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strArrNotProcessed(j)
                    Me.ProjectAdapter.Fill(dtTempTable)
                    dtTempTable.Rows(0).Delete()
                    Me.ProjectAdapter.Update(dtTempTable)
                Next
                dtTempTable = Nothing
            End If

            ' The repair and primary-key steps run only after all link data is written, and they
            ' use the same command and transaction.
            Me.RepairProjectsAndFormsTable(cmd)
            Me.RepairCompaniesAndRolesTable(cmd)
            Me.RepairCompaniesAndContactsTable(cmd)
            Me.SetPrimaryKeyCompaniesAndRolesTable(cmd)
            Me.SetPrimaryKeyCompaniesAndContactsTable(cmd)

            RaiseEvent UpgradeDatabaseStatusReport("Committing changes...", intOperationID)
            ' Receives the version read before any change, together with the same command and its
            ' transaction.
            Me.UpgradeDatabaseTo2005(ver.ToString, cmd, "")
            OleDbConnection1.Close()

        Catch ex As Exception
            ' The rollback runs only while the transaction is still attached to a connection; a
            ' transaction that has already been committed or rolled back has no connection, so it
            ' is not rolled back twice.
            If cmd.Transaction IsNot Nothing AndAlso cmd.Transaction.Connection IsNot Nothing Then cmd.Transaction.Rollback()
            OleDbConnection1.Close()
            RaiseEvent UpgradeDatabaseStatusReport(STR_DATABASE_UPGRADE_FAILED, -1)
            ' Every failure, including a ProjectStoreException raised by an inner step, is wrapped
            ' once more with this message.
            Throw New ProjectStoreException("Failed to upgrade database to 1.2.0.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one entry per failed job to UpgradeTo1_2.log. The file is created if missing.
    ''' The file is placed in the folder that holds the database.
    ''' </summary>
    Private Sub CreateUpgradeLogFile(ByVal strErrorMessage As String, ByVal dbname As String, ByVal strJobID As String, ByVal strJobRef As String, ByVal strJobTitle As String)
        ' The folder is rebuilt from every backslash-separated segment except the last, each one
        ' trimmed; for example "C:\Data\jobs.mdb" gives "C:\Data\". A name with no backslash gives
        ' an empty folder, so the log is then opened relative to the current directory.
        Dim arrPath() As String = Split(dbname, "\")
        Dim strPath As String = ""
        For i As Integer = 0 To arrPath.Length - 2
            strPath = strPath & Trim(arrPath(i)) & "\"
        Next

        ' FileMode.Append creates the file if it is missing and positions writes at its end, so
        ' entries from earlier failures are kept.
        Dim fsUpgradeLogFile As New FileStream(strPath & "UpgradeTo1_2.log", FileMode.Append, FileAccess.Write)
        Dim swUpgradeLogFile As New StreamWriter(fsUpgradeLogFile)
        With swUpgradeLogFile
            .WriteLine("Job ID : " & strJobID)
            .WriteLine("Job Ref: " & strJobRef)
            .WriteLine("Job Title: " & strJobTitle)
            .WriteLine("Reason: " & ControlChars.CrLf & strErrorMessage)
            .WriteLine("***************************************************************" & ControlChars.CrLf)
            .Flush()
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' A value recognised as a date is returned unchanged. Otherwise only the part before the first
    ''' space is kept, trimmed; for example "abc def" becomes "abc".
    ''' </summary>
    Private Function ProcessDate(ByVal strDateInDatabase As String) As String
        If Not IsDate(strDateInDatabase) Then
            Dim arrDate() As String = Split(strDateInDatabase, " ")
            If arrDate IsNot Nothing Then strDateInDatabase = Trim(arrDate(0))
        End If
        Return strDateInDatabase
    End Function

    ''' <summary>
    ''' Copies every row of the Issuer table into Companies as a company flagged as issuer. It is
    ''' called only when the issuer ID was not found among the companies, and it must run before
    ''' Issuer is dropped.
    ''' </summary>
    Private Sub AddIssuerIntoCompaniesTable(ByVal cmd As OleDb.OleDbCommand, ByVal strActiveIssuer As String)
        Dim datCompaniesTable As New DataTable
        With Me.CompanyAdapter
            .InsertCommand.Transaction = cmd.Transaction
            .SelectCommand.Transaction = cmd.Transaction
            ' The select is filtered to the issuer ID, so Fill gives the table its Companies
            ' schema, normally with no rows because that ID was not found.
            .SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strActiveIssuer
        End With
        Me.CompanyAdapter.Fill(datCompaniesTable)

        Dim rowIssuer As DataRow
        cmd.CommandText = "SELECT ID, Content FROM Issuer"
        Dim dataReaderIssuer As OleDb.OleDbDataReader = cmd.ExecuteReader
        While dataReaderIssuer.Read
            rowIssuer = datCompaniesTable.NewRow
            rowIssuer.Item(STR_DBFIELDNAME_ID) = dataReaderIssuer.Item(STR_DBFIELDNAME_ID)
            Dim strIssuerDetails As String = dataReaderIssuer.Item(STR_DBFIELDNAME_CONTENT)
            ' InStr returns the position of the tag, and any non-zero position counts as true.
            ' Only the exact text "<Issuer>" and its closing tag are renamed, so the XML reads as
            ' a company.
            If InStr(strIssuerDetails, "<Issuer>") Then
                strIssuerDetails = Replace(strIssuerDetails, "<Issuer>", "<Company>")
                strIssuerDetails = Replace(strIssuerDetails, "</Issuer>", "</Company>")
            End If
            rowIssuer.Item(STR_DBFIELDNAME_CONTENT) = strIssuerDetails
            Dim xmlIssuerDetails As New XmlDocument
            xmlIssuerDetails.LoadXml(strIssuerDetails)
            ' The company name is read by selecting the child element named by the company-name
            ' constant under the root's first child; if no such element exists, InnerText is read
            ' from Nothing and throws.
            Dim strCompanyName As String = New ContactType(xmlIssuerDetails.DocumentElement.FirstChild).getDOMNode.SelectSingleNode(STR_DBFIELDNAME_COMPANYNAME).InnerText.ToString
            rowIssuer.Item(STR_DBFIELDNAME_COMPANYNAME) = strCompanyName
            rowIssuer.Item(STR_DBFIELDNAME_ISSUER) = 1

            datCompaniesTable.Rows.Add(rowIssuer)
        End While
        dataReaderIssuer.Close()
        dataReaderIssuer = Nothing
        ' Adds the new issuer rows inside the transaction that was assigned to the insert command
        ' above.
        Me.CompanyAdapter.Update(datCompaniesTable)
        datCompaniesTable = Nothing
    End Sub

#End Region

End Class
