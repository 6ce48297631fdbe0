' Builds and upgrades the project database and loads demo jobs into it. The DDL routines create
' link tables column by column through a shared OleDbCommand, add keys and stored procedures, and
' write the version number, so each routine resets or sets the command type it needs. OrderForms
' assigns each form row a fixed rank so the tree shows forms in book order. PullInDemoJobs reads
' demo project XML files, stores their companies once each, swaps in the caller's issuer and
' checks each project in on the command's transaction. The string and path helpers are public and
' stateless.
Imports CaltaDor
Imports System.Data.OleDb
Imports System.Xml
Imports CAFgenConsts
Imports Altova.Types

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl


#Region "Private helper routines"

    ''' <summary>
    ''' Orders the forms in a project's Forms DataTable so they are listed in book order rather than alphabetically.
    ''' </summary>
    ''' <param name="dt">The datatable containing the list of forms to be displayed.</param>
    ''' <remarks>
    ''' Added 9 Apr 07 issue 83 - Make list appear in book order not alphabetically </remarks>
    Private Function OrderForms(ByVal dt As System.Data.DataTable) As System.Data.DataTable
        '
        ' The requested order is as follows,  if it is changed, bear in mind that the depth is limited to 3 when saving the
        ' expanded/collapsed state of the tree into the registry.
        ' 1. Admin forms
        ' 2. Client Variation
        ' 3. Payment
        ' 4. Deductions
        ' 5. Reimbursement.
        ' 6. Notification of amounts for subcontractor
        ' 7. Failure to respect conditions of payment - subcontractor
        ' 8. Practical completion of nominated subcontract works
        ' 9. Failure to complete nominated subcontract works
        ' 10. Partial possession by client
        ' 11. Delays
        ' 12 Sectional rev. to completion date
        ' 13 Non-completion
        ' 14 Cancellation of non-completion
        ' 15 Practical Completion
        ' 16 Making Good Defects
        ' 17 Final Certificate
        ' To this end, we will add an extra column called SortOrder
        Dim dv As DataView
        Dim res As DataTable
        Const sSortCol As String = "SortOrder"


        Try
            ' The SortOrder column is added only when the table has neither 6 nor 8 columns;
            ' otherwise the table is expected to already carry it.
            If (dt.Columns.Count <> 6) And (dt.Columns.Count <> 8) Then
                dt.Columns.Add(sSortCol, Type.GetType("System.Int32"))
            End If

            ' Each title is trimmed and matched against the known form names. A title that matches
            ' nothing keeps a DBNull rank, which the DataView sort puts ahead of every ranked row.
            For Each row As DataRow In dt.Rows
                Dim sFormTitle As String
                sFormTitle = row.Item("FormTitle").ToString.Trim
                If sFormTitle = modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION _
                Or sFormTitle = modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION _
                Or sFormTitle = modPublicValues.STR_FORMNAME_INSTRUCTION_GENERIC _
                Or sFormTitle = modPublicValues.STR_FORMNAME_ACA_INSTRUCTION Then
                    row.Item(sSortCol) = 1
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_CLERK_OF_WORKS Then
                    row.Item(sSortCol) = 2
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE _
                Or sFormTitle = modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT _
                Or sFormTitle = modPublicValues.STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC _
                Or sFormTitle = modPublicValues.STR_FORMNAME_INTERIM_PAYMENT _
                Or sFormTitle = modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT _
                Or sFormTitle = modPublicValues.STR_FORMNAME_PAYMENT_NOTICE Then
                    row.Item(sSortCol) = 3
                ElseIf sFormTitle = STR_FORMNAME_STATEMENT_OF_RETENTION _
                Or sFormTitle = modPublicValues.STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC Then
                    row.Item(sSortCol) = 4
                ElseIf sFormTitle = STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT _
                Or sFormTitle = STR_FORMNAME_RECORD_OF_REIMBURSEMENT Then
                    row.Item(sSortCol) = 5
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED Then
                    row.Item(sSortCol) = 6
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR Then
                    row.Item(sSortCol) = 7
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS Then
                    ' Nominated subcontract completion gets 8 and failure to complete gets 9, even
                    ' though the failure test comes first. Sorting uses the value, not the order
                    ' of the tests.
                    row.Item(sSortCol) = 9
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS Then
                    row.Item(sSortCol) = 8
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER Then
                    row.Item(sSortCol) = 10
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE _
                Or sFormTitle = modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME _
                Or sFormTitle = modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE_SECTION _
                Or sFormTitle = modPublicValues.STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE Then
                    ' All four completion-date revision titles share rank 11. The following ranks
                    ' run 12 to 16, so the whole scale ends at 16.
                    row.Item(sSortCol) = 11
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_NON_COMPLETION Then
                    row.Item(sSortCol) = 12
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_CANCELATION_OF_NON_COMPLETION Then
                    row.Item(sSortCol) = 13
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION _
                Or sFormTitle = modPublicValues.STR_FORMNAME_COMPLETION_CERTIFICATE_GENERIC _
                Or sFormTitle = modPublicValues.STR_FORMNAME_SECTION_COMPLETION Then
                    row.Item(sSortCol) = 14
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS _
                Or sFormTitle = modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD _
                Or sFormTitle = modPublicValues.STR_FORMNAME_NOTICE_OF_MAKING_GOOD Then
                    row.Item(sSortCol) = 15
                ElseIf sFormTitle = modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE _
                Or sFormTitle = modPublicValues.STR_FORMNAME_FINAL_STATEMENT _
                Or sFormTitle = modPublicValues.STR_FORMNAME_FINAL_STATEMENT_CONTRACTOR Then
                    row.Item(sSortCol) = 16
                End If
            Next
            ' Sorting by SortOrder ascending and calling ToTable yields a new table in rank order.
            ' For example, an interim certificate (3) followed by an instruction (1) comes out
            ' with the instruction first.
            dv = New DataView(dt)
            dv.Sort = sSortCol
            res = dv.ToTable
        Catch ex As Exception
            ' On any failure the input table is returned as given, possibly with the extra column
            ' and some ranks already filled in.
            res = dt
        End Try

        Return res
    End Function


#End Region

#Region "DB table management routines"

    ''' <summary>
    ''' Jet DDL here creates an empty table and then adds one typed column per ALTER. The order of
    ''' the ALTER statements fixes the column order.
    ''' </summary>
    Public Sub MakeProjectsAndFormsTable(ByVal cmd As System.Data.OleDb.OleDbCommand, ByVal isCalledByUpgrade As Boolean)
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "CREATE TABLE [Projects_and_Forms]"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD [ProjectID] string (36)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD [FormRef] string(36)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD FormCode string(20)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD [FormTitle] string(80)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD [FormStatus] string(10)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD [FormNo] int"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD [DateCreated] date"
        cmd.ExecuteNonQuery()
        ' When called for an upgrade the table is left without primary or foreign keys. Otherwise
        ' both keys are added at once.
        If Not isCalledByUpgrade Then
            SetPrimaryKeyProjectsAndFormsTable(cmd)
        End If
    End Sub

    ''' <summary>
    ''' Retrospectively set primary keys in Projects and Forms table
    ''' Intended for the upgrade from version 1.1 only.
    ''' </summary>
    Private Sub SetPrimaryKeyProjectsAndFormsTable(ByVal cmd As OleDbCommand)
        ' The composite key allows only one row per project and form reference pair.
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD CONSTRAINT idKey PRIMARY KEY ([ProjectID], [FormRef])"
        cmd.ExecuteNonQuery()

        ' Each ProjectID must already exist in Projects.ID, so the Projects table has to be
        ' created before this runs.
        cmd.CommandText = "ALTER TABLE [Projects_and_Forms] ADD CONSTRAINT idForeign FOREIGN KEY ([ProjectID]) references [Projects](ID)"
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Writes the version through the spSetDBVersionNumber procedure, so CreateStoredProcedures
    ''' must have run and the Admin row with ID '1' must exist. Any failure is rethrown wrapped in a
    ''' ProjectStoreException.
    ''' </summary>
    Private Sub SetDBVersionNumber(ByVal vers As Version, ByVal cmd As System.Data.OleDb.OleDbCommand)
        Dim param As OleDbParameter = cmd.CreateParameter
        Try
            cmd.CommandText = "spSetDBVersionNumber"
            cmd.CommandType = CommandType.StoredProcedure

            param.ParameterName = "strVersionNumber"
            param.OleDbType = OleDbType.VarChar
            param.Size = 10  'This permits versions up to 99.9.99 (xx.x.xx four characters used for full stops
            param.Direction = ParameterDirection.Input
            param.Value = vers.ToString
            ' The parameter stays in cmd.Parameters and CommandType stays StoredProcedure after
            ' this call, so the next user of cmd has to reset both.
            cmd.Parameters.Add(param)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw New CAFProjectStore.ProjectStoreException("Could not write Database Version", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Each statement saves a named Jet query in the database. spGetFormsInProject and spGetForms
    ''' each take one string argument used in their WHERE clause.
    ''' </summary>
    Private Sub CreateStoredProcedures(ByVal cmd As OleDbCommand)
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "CREATE PROC spGetProjects AS SELECT [ID], [ContractReference], [WorksName] FROM [Projects]"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "CREATE PROC spGetFormsInProject (strProjectID STRING(36)) AS SELECT [FormStatus] , [FormTitle], [FormNo], [DateCreated] FROM [Projects_and_Forms] WHERE [ProjectID]=strProjectID"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "CREATE PROC spGetCompanies AS SELECT [ID], [CompanyName], [CompanyRole] FROM [Companies]"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "CREATE PROC spGetForms (strFormofContractType STRING(20)) AS SELECT [FormOfContractType], [ShortFormCode], [FormTitle] FROM [Forms] WHERE [FormOfContractType]=strFormofContractType"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "CREATE PROC spGetAddressBook AS SELECT ID, CompanyName, CompanyRole FROM Companies INNER JOIN Companies_and_Roles ON Companies.ID = Companies_and_Roles.CompanyID"
        cmd.ExecuteNonQuery()
        ' The update targets only the Admin row whose ID is '1'. If that row is missing, no row
        ' changes and no error is raised.
        cmd.CommandText = "CREATE PROC spSetDBVersionNumber (strVersionNumber STRING(10)) AS UPDATE [Admin] SET [Version Number] =strVersionNumber  WHERE [ID] = '1'"
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' This builds the same way as the projects and forms table. The keys are skipped when the call
    ''' comes from an upgrade.
    ''' </summary>
    Private Sub MakeCompaniesAndRolesTable(ByVal cmd As OleDbCommand, ByVal blnIsCalledByUpgrade As Boolean)
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "CREATE TABLE [Companies_and_Roles]"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Companies_and_Roles] ADD [CompanyID] string (36)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Companies_and_Roles] ADD [CompanyRole] string (50)"
        cmd.ExecuteNonQuery()
        If Not blnIsCalledByUpgrade Then
            SetPrimaryKeyCompaniesAndRolesTable(cmd)
        End If
    End Sub

    ''' <summary>
    ''' Each constraint runs in its own Try, so the foreign key is still attempted when the primary
    ''' key statement fails.
    ''' </summary>
    Private Sub SetPrimaryKeyCompaniesAndContactsTable(ByVal cmd As OleDbCommand)
        Try
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "ALTER TABLE [Companies_and_Contacts] ADD CONSTRAINT idKey PRIMARY KEY ([CompanyID], [ContactName])"
            cmd.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            ' Any OleDbException is absorbed here whatever its code. Other exception types escape
            ' this first block, while the second block absorbs every exception.
            Dim n As Integer = ex.ErrorCode
            'ErrorCode -2147217900 means that there is already a primary key defined on this table
            If n = -2147217900 Then
                'Eat this error - it's OK
            End If
        End Try

        Try
            cmd.CommandText = "ALTER TABLE [Companies_and_Contacts] ADD CONSTRAINT idCompaniesContacts FOREIGN KEY ([CompanyID]) references [Companies](ID)"
            cmd.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            Dim n As Integer = ex.ErrorCode
            'ErrorCode -2147217900 means that there is already a key defined on this table
            If n = -2147217900 Then
                'Eat this error - it's OK
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The key allows one row per company and role pair, and the foreign key requires CompanyID to
    ''' exist in Companies.ID.
    ''' </summary>
    Private Sub SetPrimaryKeyCompaniesAndRolesTable(ByVal cmd As OleDbCommand)
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "ALTER TABLE [Companies_and_Roles] ADD CONSTRAINT idKey PRIMARY KEY ([CompanyID], [CompanyRole])"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Companies_and_Roles] ADD CONSTRAINT idCompaniesRoles FOREIGN KEY ([CompanyID]) references [Companies](ID)"
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The key setup for this table tolerates constraints that already exist, unlike the roles and
    ''' forms tables.
    ''' </summary>
    Private Sub MakeCompaniesAndContactsTable(ByVal cmd As OleDbCommand, ByVal blnIsCalledByUpgrade As Boolean)
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "CREATE TABLE [Companies_and_Contacts]"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Companies_and_Contacts] ADD [CompanyID] string (36)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Companies_and_Contacts] ADD [ContactName] string (50)"
        cmd.ExecuteNonQuery()
        If Not blnIsCalledByUpgrade Then
            SetPrimaryKeyCompaniesAndContactsTable(cmd)
        End If
    End Sub

#End Region


#Region "Purely Helper functions (Public for ease of testing)"

    ''' <summary>
    ''' Given a path to a text file, returns the contents as a string.
    ''' </summary>
    Public Function ReadFromTextFile(ByVal strPath As String) As String
        Dim s As String

        Try
            ' A missing file gives Nothing rather than an exception. Callers such as
            ' PullInDemoJobs then fail when they parse the result.
            If IO.File.Exists(strPath) Then

                Dim sr As New IO.StreamReader(strPath)
                s = sr.ReadToEnd
                sr.Close()
                Return s
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' A read error also gives Nothing, so callers cannot tell a failed read from a missing
            ' file.
            s = Nothing
        End Try

        Return s
    End Function

    ''' <summary>
    ''' Retrieves the set of characters which are illegal to have in the path name.  Called when
    ''' saving a project that the user has renamed.
    ''' </summary>
    ''' <returns>A collection of Illegal characters.</returns>
    Public ReadOnly Property GetIllegalPathNameChars() As Collection
        Get
            ' Ten single-character entries are listed. The backslash is absent, so directory
            ' separators survive when a full path is cleaned.
            Dim coll As New Collection
            coll.Add(":")
            coll.Add("/")
            coll.Add("*")
            coll.Add("?")
            coll.Add("<")
            coll.Add(">")
            coll.Add("|")
            coll.Add(";")
            coll.Add("'")
            coll.Add(Chr(34)) 'Quotes
            Return coll
        End Get
    End Property

    ''' <summary>
    ''' Replaces any illegal characters in the path with an underscore.
    ''' </summary>
    ''' <param name="strPath">May be used with a filename or pathname.</param>
    Public Function ReplaceIllegalPathName(ByVal strPath As String) As String
        Dim coll As Collection = GetIllegalPathNameChars

        Dim i As Integer
        ' A VB Collection is indexed from 1, so the loop runs from 1 to Count. For example,
        ' "A/B?x" becomes "A_B_x".
        For i = 1 To coll.Count
            strPath = strPath.Replace(CStr(coll.Item(i)), "_")
        Next

        Return strPath
    End Function

#End Region


#Region "Demo Jobs Management routines"

    ''' <summary>
    ''' Checks if the demo jobs are in the resources folder and then tries to load them into the DB
    ''' </summary>
    ''' <param name="strResourcePath"></param>
    ''' <param name="cmd"></param>
    ''' <param name="Issuer"></param>
    Public Sub PullInDemoJobs(ByVal strResourcePath As String, ByVal cmd As OleDbCommand, ByRef Issuer As CaltaDor.ContactType)
        Try
            Dim intFile As Integer
            Dim i, j, k As Integer
            Dim asFiles() As String
            Dim s As String = strResourcePath
            Dim p As CaltaDor.ProjectType
            Dim c As CaltaDor.ContactType
            Dim dom As New XmlDocument
            Dim sCompaniesInDemosAlreadyCreated As New List(Of String)

            ' When the resource folder is missing, nothing is loaded and no error is raised.
            If Not IO.Directory.Exists(s) Then
                Exit Sub
            Else

                Dim sMask As String = STR_DEMO_JOBFILE_PREFIX
                sMask = String.Format("{0}*.xml", sMask)
                ' Only files whose names start with the demo prefix and end in .xml are picked up,
                ' in the order GetFiles returns them.
                asFiles = IO.Directory.GetFiles(s, sMask)
                If asFiles Is Nothing Then
                    Exit Sub
                Else
                    For intFile = 0 To asFiles.Length - 1
                        Try
                            Dim strPath As String = asFiles(intFile)
                            'First load up the demo projects
                            Dim strDemoXML As String = ReadFromTextFile(strPath)
                            dom = New XmlDocument
                            ' If the file could not be read, strDemoXML is Nothing and LoadXml
                            ' throws. The per-file catch then skips just that file.
                            dom.LoadXml(strDemoXML)
                            p = New CaltaDor.ProjectType(dom)
                            If p.HasOutputDirectory Then
                                p.RemoveOutputDirectory()
                            End If

                            ' Any output directory stored in the demo file is replaced by a fresh
                            ' unique path based on the contract reference. A "Demo" subfolder is
                            ' created under that path.
                            Dim sOutputPath As String = GetUniqueOutputPath(p.GetContract.GetReference.ToString)
                            p.AddOutputDirectory(New SchemaString(sOutputPath))

                            'Create a demo subfolder
                            Dim sDemoSubFolder As String = IO.Path.Combine(p.GetOutputDirectory.ToString, "Demo")
                            If IO.Directory.Exists(sDemoSubFolder) = False Then IO.Directory.CreateDirectory(sDemoSubFolder)

                            If p.GetContract.HasJobTeam Then
                                For i = 0 To p.GetContract.GetJobTeam.GetTeamMemberCount - 1
                                    dom = New XmlDocument
                                    ' Rebuilding the contact from its OuterXml gives a separate
                                    ' document. The role edits below change only the copy stored
                                    ' as a company, not the project's own team member.
                                    dom.LoadXml(p.GetContract.GetJobTeam.GetTeamMemberAt(i).getDOMNode.OuterXml.ToString)
                                    c = New CaltaDor.ContactType(dom)
                                    'Now remove any Issuer roles
                                    For j = c.GetCompanyRoleCount - 1 To 0 Step -1
                                        If c.GetCompanyRoleAt(j).ToString = modPublicValues.STR_ROLENAME_ISSUER Then
                                            c.RemoveCompanyRoleAt(j)
                                            If c.GetCompanyRoleCount = 0 Then
                                                c.AddCompanyRole(New CaltaDor.Role(modPublicValues.STR_ROLENAME_UNDEFINED))
                                            End If
                                        End If
                                    Next

                                    ' The list persists across all demo files, so a company shared
                                    ' by two demo jobs is inserted only once, keyed by its
                                    ' GlobalID.
                                    If Not sCompaniesInDemosAlreadyCreated.Contains(c.GetGlobalID.ToString) Then
                                        Dim dom2 As New CaltaDor.CaltaDorType
                                        Dim sXML As String

                                        dom2.AddCompany(New ContactType(c.getDOMNode))
                                        sXML = dom2.getDOMNode.OuterXml
                                        ' OleDb parameters are positional, so they must be added
                                        ' in the order of the ? marks: ID, Content, CompanyName.
                                        ' IsIssuer and IsDemo are fixed at 0 and 1.
                                        cmd.CommandText = String.Format("INSERT INTO [{0}] (ID,  Content, CompanyName, IsIssuer,IsDemo ) VALUES(?,?,?,0,1)  ", STR_DBTABLENAME_COMPANIES)
                                        cmd.Parameters.Clear()
                                        cmd.Parameters.Add("@ID", OleDbType.VarWChar).Value = c.GetGlobalID.ToString
                                        cmd.Parameters.Add("@Content", OleDbType.LongVarWChar).Value = sXML
                                        cmd.Parameters.Add("@CompanyName", OleDbType.VarWChar).Value = c.GetCompanyName.ToString
                                        cmd.ExecuteNonQuery()
                                        cmd.Parameters.Clear()
                                        sCompaniesInDemosAlreadyCreated.Add(c.GetGlobalID.ToString)
                                    End If
                                Next
                            End If

                            ' The caller's Issuer is added to the team and replaces the contract
                            ' issuer. The same Issuer object is used for every demo project.
                            p.GetContract.GetJobTeam.AddTeamMember(Issuer)
                            p.GetContract.RemoveIssuer()
                            p.GetContract.AddIssuer(Issuer)
                            ' Check-in uses cmd.Transaction, so the demo project is saved inside
                            ' the caller's transaction. Any exception for this file is swallowed
                            ' and the loop moves on.
                            CheckInProject(p, False, True, cmd.Transaction)
                        Catch ex As Exception

                        End Try

                    Next
                End If
            End If

        Catch ex As Exception
            ' Only failures outside the per-file loop reach here, and they close the connection
            ' instead of propagating.
            OleDbConnection1.Close()
        End Try
    End Sub

#End Region


    Private Function BuildFormDesc(ByVal strFormcode As String, ByVal strFormname As String, ByVal intHowMany As Integer) As FormDescriptor
        Dim fd As New FormDescriptor
        fd.AddFormCode(New SchemaString(strFormcode))
        fd.AddFormTitle(New SchemaString(strFormname))

        ' Each call takes a new value from GetGuid as FormRef. Two descriptors with the same form
        ' code still get distinct references.
        fd.AddFormRef(New SchemaString(GetGuid))
        fd.AddHowMany(New SchemaLong(intHowMany))

        Return fd

    End Function


    ''' <summary>
    ''' Builds one document that holds the thirteen global instruction item types, added in this
    ''' fixed order.
    ''' </summary>
    Private Function BuildInstructionTypesDOM() As CaltaDor.CaltaDorType
        Try
            Dim dom As New CaltaDor.CaltaDorType
            Dim it As CaltaDor.InstructionItemType

            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_PCSUMS)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_PROVISIONALSUMS)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_DEMOLITION)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_SUBSTRUCTURE)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_SUPERSTRUCTURE)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_INTERNAL_FINISHES)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_LOOSEEQUIPMENT)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_EXTERNAL_SERVICES)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_INTERNAL_SERVICES)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_EXTERNAL_WORKS)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_CLIENT_VARIATIONS)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_PRELIMINARIES)
            dom.AddGlobalInstructionItemType(it)
            it = New CaltaDor.InstructionItemType(STR_INSTRUCTIONTYPE_MISCELLANEOUS)
            dom.AddGlobalInstructionItemType(it)

            Return dom
        Catch ex As Exception
            ' Any failure gives Nothing instead of a partial document, so callers must check for
            ' Nothing.
            Return Nothing
        End Try
    End Function

End Class
