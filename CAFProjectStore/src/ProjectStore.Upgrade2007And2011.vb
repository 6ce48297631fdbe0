Imports System.Data.OleDb
Imports CAFgenConsts
Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

    'these are the database field names, recurring in various DB tables
    'these are the database field names, recurring in various DB tables

    'upgrade Role Forms table            
    Private Sub UpgradeRoleForms(ByVal cmd As OleDbCommand, ByVal incrementer As Integer)

        ' Rebuilds Role Forms from the standard definitions inside cmd's transaction and keeps
        ' each custom role. A custom role named like a standard role is merged into it, and any
        ' other is re-added with the DB 05 forms. Errors propagate to the caller, which owns the
        ' rollback.
        RaiseEvent UpgradeDatabaseStatusReport("Upgrading Role Forms table...", incrementer)
        Try

            Dim tblRoleForms As DataTable
            Dim role As String
            Dim customRoleList As Dictionary(Of String, String)
            Dim customRoleFormsDOMAsString As Dictionary(Of String, String)
            Dim rowFormData As DataRow
            Dim form As Integer
            Dim content As String
            Dim roleformdom As CaltaDor.CaltaDorType
            Dim existingRoles() As String 'Array for the QUAVOVEX roles. There can only be one of Architect, Contractor and so on.
            Dim numberOfExistingroles As Integer

            With RoleFormsAdapter
                ' OleDb refuses to run a command on a connection with a pending transaction unless
                ' the command is enlisted in it, so each adapter command is given the caller's
                ' transaction.
                .SelectCommand.Transaction = cmd.Transaction
                .InsertCommand.Transaction = cmd.Transaction
                .UpdateCommand.Transaction = cmd.Transaction
            End With
            
            tblRoleForms = New DataTable

            'read role forms data into a data table
            RoleFormsAdapter.Fill(tblRoleForms)

            'take a copy of the custom role list before deleting the datatable
            'along with a copy of the XML of the custom role forms
            customRoleList = New Dictionary(Of String, String)
            customRoleFormsDOMAsString = New Dictionary(Of String, String)

            ' The custom rows must be copied out before the DELETE below. The table is rebuilt
            ' from standard definitions, and only these copies keep the users' role forms.
            For Each row As DataRow In tblRoleForms.Rows
                role = CStr(row(STR_DBFIELDNAME_ID))
                If row(STR_DBISCUSTOM) = 1 Then
                    ' Curly apostrophe variants are folded to a straight apostrophe so a custom
                    ' role ID can match a standard role ID spelled with a plain apostrophe.
                    role = role.Replace("‘", "'")
                    role = role.Replace("‛", "'")
                    ' After folding, two stored IDs can become the same name, and the first row's
                    ' content wins.
                    If Not customRoleList.ContainsKey(role) Then
                        customRoleList.Add(role, CStr(row(STR_DBFIELDNAME_CONTENT)))
                    End If
                End If
            Next

            'empty role forms table
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "DELETE FROM [Role Forms]"
            cmd.ExecuteNonQuery()
            ' Rows loaded by Fill are Unchanged. Clearing them locally, rather than deleting them,
            ' keeps Update from issuing deletes for rows the DELETE above already removed.
            tblRoleForms.Rows.Clear()

            'allow setting of primary key and add it to table to speed merge process up
            Dim pkColumns(0) As DataColumn
            ' The key is needed by Rows.Find below, and it makes Rows.Add throw on a duplicate
            ' role ID.
            pkColumns(0) = tblRoleForms.Columns(STR_DBFIELDNAME_ID)
            tblRoleForms.PrimaryKey = pkColumns

            'now refill
            'create roleform dom from merge process
            roleformdom = New CaltaDor.CaltaDorType
            roleformdom = BuildRoleFormDOM()

            ' Each standard role form is wrapped in its own CaltaDor root so the stored content
            ' can be reparsed as a whole document.
            For form = 0 To roleformdom.GetRoleFormCount - 1
                Dim tempdom As New CaltaDor.CaltaDorType

                tempdom.AddRoleForm(roleformdom.GetRoleFormAt(form))
                role = tempdom.GetRoleForm().GetRole().ToString
                content = tempdom.getDOMNode.OuterXml.ToString

                'insert data into data table
                rowFormData = tblRoleForms.NewRow()
                rowFormData.Item(STR_DBFIELDNAME_ID) = role
                rowFormData.Item(STR_DBFIELDNAME_CONTENT) = content
                rowFormData.Item(STR_DBISCUSTOM) = 0
                If Not customRoleFormsDOMAsString.ContainsKey(role) Then
                    ' Keys are stored lowercased so the lookup on custom names below matches a
                    ' standard role whatever its letter case.
                    customRoleFormsDOMAsString.Add(role.ToLower(), content)
                End If
                tblRoleForms.Rows.Add(rowFormData)

            Next

            ReDim existingRoles(3)
            numberOfExistingroles = 0

            'At this point we have a table with just the QUAVOVEX role forms in it.
            ' we need to remove any custom roles that clash with the QUAVOVEX roles and take their TAG of BID values.
            For Each er As String In customRoleList.Keys
                Dim content2
                If customRoleFormsDOMAsString.ContainsKey(er.ToLower) Then
                    ' Find needs the primary key set above. It compares with the table's case
                    ' sensitivity, which is off by default for a standalone DataTable, so it finds
                    ' the standard row that the lowercased lookup matched.
                    rowFormData = tblRoleForms.Rows.Find(er)
                    ' Slot 0 is never written. Slots 1 to 3 hold the clashing role names, and the
                    ' message below reads slot 1.
                    numberOfExistingroles += 1
                    existingRoles(numberOfExistingroles) = er
                    content2 = customRoleList.Item(er)
                    Dim cdoc2 As New Xml.XmlDocument
                    cdoc2.LoadXml(content2)
                    ' Stored content has the CaltaDor root around the role form, so the role form
                    ' is the first child of the document element.
                    Dim customRole As New CaltaDor.RoleFormType(cdoc2.DocumentElement.FirstChild)

                    cdoc2.LoadXml(CStr(rowFormData.Item(STR_DBFIELDNAME_CONTENT)))
                    Dim typRole As New CaltaDor.RoleFormType(cdoc2.DocumentElement.FirstChild)


                    ' The custom role form is changed in place and returned, with its form counts
                    ' raised to at least the standard ones.
                    customRole = MergeRoles(er, customRole, typRole)

                    'need to reinstate the DOM document node as the root - it is not an XMLNode 
                    roleformdom = New CaltaDor.CaltaDorType
                    roleformdom.AddRoleForm(customRole)
                    content2 = roleformdom.getDOMNode.OuterXml
                    rowFormData.Item(STR_DBFIELDNAME_CONTENT) = content2

                Else 'if we have a custom role called different things then we need to add this.
                    rowFormData = tblRoleForms.NewRow
                    content2 = customRoleList.Item(er)
                    Dim cdoc2 As New Xml.XmlDocument
                    cdoc2.LoadXml(content2)
                    Dim customRole As New CaltaDor.RoleFormType(cdoc2.DocumentElement.FirstChild)
                    ' A custom role with no standard counterpart gets the DB 05 form descriptors,
                    ' each with a third argument of 0.
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_REVISION_TO_COMPLETION_DB05, modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05, modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE_SECTION, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_FINAL_STATEMENT_DB05, modPublicValues.STR_FORMNAME_FINAL_STATEMENT_EMPLOYER, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05, modPublicValues.STR_FORMNAME_NOTICE_OF_MAKING_GOOD, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_INSTRUCTION_DB05, modPublicValues.STR_FORMNAME_INSTRUCTION_GENERIC, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05, modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05, modPublicValues.STR_FORMNAME_SECTION_COMPLETION, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_INTERIM_PAYMENT_DB05, modPublicValues.STR_FORMNAME_INTERIM_PAYMENT, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, STR_FORMNAME_RECORD_OF_REIMBURSEMENT, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05, modPublicValues.STR_FORMNAME_FINAL_STATEMENT_CONTRACTOR, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05, modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
                    customRole.AddForm(BuildFormDesc(modPublicValues.STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05, modPublicValues.STR_FORMNAME_NON_COMPLETION, 0))

                    roleformdom = New CaltaDor.CaltaDorType
                    roleformdom.AddRoleForm(customRole)
                    content2 = roleformdom.getDOMNode.OuterXml
                    rowFormData.Item(STR_DBFIELDNAME_ID) = er
                    rowFormData.Item(STR_DBFIELDNAME_CONTENT) = content2
                    ' The row is flagged custom again so the next rebuild copies it out before the
                    ' DELETE.
                    rowFormData.Item(STR_DBISCUSTOM) = 1
                    tblRoleForms.Rows.Add(rowFormData)
                End If

            Next
            ' Two clashes are reported as Architect and Employer's Agent without reading the
            ' array. Three clashes produce no message.
            If numberOfExistingroles = 2 Then
                MsgBox("QUAVOVEX roles of Architect and Employer's Agent have been added to your project data store." & vbCrLf & _
                       "However, it was detected that you already have these as custom roles." & vbCrLf & _
                       "It is recommended that you check the distribution list values for these roles.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "QUAVOVEX Contract Administrator")

            ElseIf numberOfExistingroles = 1 Then
                MsgBox("New QUAVOVEX roles have been added to your project data store." & vbCrLf & _
                      "However, it was detected that you already have a custom role " & existingRoles(1) & "." & vbCrLf & _
                      "It is recommended that you check the distribution list values for this role.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "QUAVOVEX Contract Administrator")
            End If

            ' Every row in the table is in the Added state, merged rows included, so Update issues
            ' only inserts through InsertCommand.
            RoleFormsAdapter.Update(tblRoleForms)
            tblRoleForms = Nothing

        Catch testException As Exception
            Throw testException
        End Try

    End Sub

    ''' <summary>
    ''' Merges a standard role form into the user's copy and returns the user's copy. If the user
    ''' has a form with the same code, its HowMany is raised to the standard value when lower:
    ''' standard 3 with user 1 gives 3, and user 5 stays 5. A standard form the user lacks is added
    ''' only when its code contains "DB 05".
    ''' </summary>
    Private Function MergeRoles(ByVal role As String, ByVal UserroleForm As CaltaDor.RoleFormType, ByVal QUAVOVEXRoleForm As CaltaDor.RoleFormType) As CaltaDor.RoleFormType
        Dim i As Integer
        Dim intQUAVOVEXHowMany As Integer
        intQUAVOVEXHowMany = 0

        With QUAVOVEXRoleForm
            ' This comparison is case-sensitive, so a custom role that matched its standard role
            ' only when ignoring case is returned with no forms merged.
            If (.GetRole().ToString = role) Then 'Now check that the correct role form is being processed
                ' Both upper bounds are fixed before looping, so forms appended to the user list
                ' are not searched again by the inner loop.
                Dim intQUAVOVEXFormCount As Integer = .GetFormCount - 1 'first loop round whole of the QUAVOVEX forms
                Dim intUserFormCount As Integer = UserroleForm.GetFormCount - 1 'for each QUAVOVEX loop round whole of User load
                Dim QUAVOVEXExists As Boolean
                For i = 0 To intQUAVOVEXFormCount 'Run through the QUAVOVEX roles
                    QUAVOVEXExists = False
                    intQUAVOVEXHowMany = CInt(QUAVOVEXRoleForm.GetFormAt(i).GetHowMany.Value)
                    For j As Integer = 0 To intUserFormCount  'Run through teh User roles
                        If QUAVOVEXRoleForm.GetFormAt(i).GetFormCode.ToString = UserroleForm.GetFormAt(j).GetFormCode.ToString Then 'Are they the same form? If not go to the next
                            If CInt(UserroleForm.GetFormAt(j).GetHowMany.Value) >= intQUAVOVEXHowMany Then 'Yes, user is same or greater Keep
                                QUAVOVEXExists = True
                                Exit For
                            Else 'no, so replace
                                ' The old count is removed first so the user form holds a single
                                ' HowMany.
                                If UserroleForm.GetFormAt(j).HasHowMany Then
                                    'move the useres How many count
                                    UserroleForm.GetFormAt(j).RemoveHowMany()
                                End If
                                UserroleForm.GetFormAt(j).AddHowMany(New Altova.Types.SchemaLong(intQUAVOVEXHowMany))
                                QUAVOVEXExists = True
                                Exit For
                            End If
                        End If
                    Next
                    If Not QUAVOVEXExists Then
                        'add the new one in
                        If QUAVOVEXRoleForm.GetFormAt(i).GetFormCode.Value.Contains(STR_CONTRACTFORM_DB05) Then
                            UserroleForm.AddForm(QUAVOVEXRoleForm.GetFormAt(i))
                        End If
                    End If
                Next
            End If
        End With
        Return UserroleForm
    End Function

#Region "Database Upgrade"

    ''' <summary>
    ''' Brings the database to 1.5.0 and then to 1.6.0 through UpgradeDatabaseTo2007SCOT on the same
    ''' command. The commit happens only in that call.
    ''' </summary>
    Public Sub UpgradeDatabaseTo2007(ByVal strCurrentDatabaseVersion As String, Optional ByVal cmd As OleDbCommand = Nothing, Optional ByVal dbname As String = "")

        ' Versions are compared as strings, character by character. For example, "1.4.0" lies in
        ' the 1.3.0 to 1.5.0 range, but "1.10.0" sorts below "1.3.0". The status value is only
        ' passed on with progress events.
        Dim status As Integer
        'can upgrade from 1.4.0/1.2.1 or 1.2.0, 1 or 2..
        'start..
        If strCurrentDatabaseVersion >= "1.3.0" AndAlso strCurrentDatabaseVersion < "1.5.0" Then
            'raiseevent to indicate starting
            status = 10
        ElseIf strCurrentDatabaseVersion = "1.2.0" Then
            status = 7
        Else
            status = 3
        End If

        'connect here, otherwise the cmd will be already included in a transaction
        If cmd Is Nothing Then
            ' When the caller supplies cmd, it owns the connection and transaction. Otherwise this
            ' opens the connection and begins a transaction that the rest of the upgrade shares.
            Connect(dbname)
            cmd = OleDbConnection1.CreateCommand
            cmd.Transaction = OleDbConnection1.BeginTransaction
        End If

        RaiseEvent UpgradeDatabaseStatusReport("Database upgrade to 1.5.0 started...", status)

        Try

            'MODIFY
            If strCurrentDatabaseVersion >= "1.3.0" And strCurrentDatabaseVersion < "1.5.0" Then
                'firstly, change the datatype of the FormOfContractType field
                'to date from integer - need to delete and create the field
                '*********note - fields of reimbursement only done at DB05!!********

                'Now to do the same for the FormOfContractType field in the Contracts table
                ModifyFormOfContractTypeField(cmd)

            End If

            'now need to update the Contract Forms table because drop the form name column 
            'and amend the Form Description column to include title not name
            'can't amend just this as access doesn't support adding primary keys onto with fields
            'statements so just recreate the table
            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Contract Forms table...", status)

            Try
                Dim domContractForms As CaltaDor.CaltaDorType
                Dim contractform As Integer
                Dim rowFormData As DataRow
                Dim QUAVOVEXRole As String
                Dim content As String
                Dim tblContractForms As DataTable
                Dim pkColumns() As DataColumn

                domContractForms = New CaltaDor.CaltaDorType
                BuildContractFormDOM2007("", domContractForms)
                Dim intcontractFormCount As Integer = domContractForms.GetContractFormCount - 1

                'then do contract forms..
                tblContractForms = New DataTable
                With ContractFormsAdapter
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                End With
                ContractFormsAdapter.Fill(tblContractForms)

                'allow setting of primary key and add it to table to speed merge process up
                ReDim pkColumns(0)
                pkColumns(0) = tblContractForms.Columns(STR_DBFIELDNAME_ID)
                ' Because the key is set before rows are added, a standard ID already present in
                ' the filled table makes Rows.Add throw, and the whole upgrade is rolled back.
                tblContractForms.PrimaryKey = pkColumns

                'NOTE that all contractforms adapter is doing is inserting the form name.
                For contractform = 0 To intcontractFormCount
                    Dim tempdom As New CaltaDor.CaltaDorType
                    tempdom.AddContractForm(domContractForms.GetContractFormAt(contractform))
                    QUAVOVEXRole = tempdom.GetContractForm().GetFormOfContractType().ToString
                    content = tempdom.getDOMNode.OuterXml.ToString

                    'insert data into data table
                    rowFormData = tblContractForms.NewRow()
                    ' Contract form rows are keyed by their FormOfContractType value.
                    rowFormData.Item(STR_DBFIELDNAME_ID) = QUAVOVEXRole
                    rowFormData.Item(STR_DBFIELDNAME_CONTENT) = content

                    tblContractForms.Rows.Add(rowFormData)
                Next

                ContractFormsAdapter.Update(tblContractForms)

                tblContractForms = Nothing

            Catch ex As Exception
                Throw ex
            End Try

            'MODIFY
            'following amendments to contract form descriptors in schema, need to redo form dom.
            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Forms table to include generic forms...", status)

            Try

                Dim domForms As CaltaDor.CaltaDorType
                Dim doc As Xml.XmlDocument
                'now modify the forms table to reflect new form names drivers, agreed dates
                domForms = New CaltaDor.CaltaDorType
                BuildFormDOM2007(domForms)

                Dim formCount As Integer = domForms.GetFormCount - 1
                Dim form As Integer
                Dim rowFormData As DataRow
                Dim formCode, content As String
                Dim tblForms As DataTable
                Dim pkColumns() As DataColumn
                Dim frmDesc As CaltaDor.FormDescriptor

                'then do forms..
                tblForms = New DataTable
                With FormsAdapter
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                End With
                FormsAdapter.Fill(tblForms)

                'allow setting of primary key and add it to table to speed merge process up
                ReDim pkColumns(0)
                pkColumns(0) = tblForms.Columns(STR_DBFIELDNAME_ID)
                tblForms.PrimaryKey = pkColumns

                '2007-05-30 - because we changed form names being held for some of the contract forms
                'and re-did the form desc so that danes title was not a name but a aprt description then
                'we need to refresh this table

                For form = 0 To formCount
                    Dim tempdom As New CaltaDor.CaltaDorType
                    tempdom.AddForm(domForms.GetFormAt(form))
                    formCode = tempdom.GetForm.GetFormCode.ToString
                    content = tempdom.getDOMNode.OuterXml.ToString
                    doc = New Xml.XmlDocument
                    doc.LoadXml(content)

                    ' The descriptor is read from a reparse of content, whose first child under
                    ' the root is the form itself.
                    frmDesc = New CaltaDor.FormDescriptor(doc.DocumentElement.FirstChild)

                    'insert data into data table
                    rowFormData = tblForms.NewRow()
                    rowFormData.Item(STR_DBFIELDNAME_ID) = formCode
                    rowFormData.Item(STR_DBFIELDNAME_CONTENT) = content
                    Dim contractSubType As String = ""
                    Dim QUAVOVEXFormCode As String = ""
                    GetContractTypeAndShortFormCode(formCode, contractSubType, QUAVOVEXFormCode)
                    rowFormData.Item(STR_DBFIELDNAME_CONTRACTTYPE) = contractSubType
                    rowFormData.Item(STR_DBFIELDNAME_SHORTFORMCODE) = QUAVOVEXFormCode
                    rowFormData.Item("FormTitle") = frmDesc.GetFormTitle.ToString
                    rowFormData.Item("FormRef") = frmDesc.GetFormRef.ToString
                    tblForms.Rows.Add(rowFormData)

                Next

                FormsAdapter.Update(tblForms)

                tblForms = Nothing

            Catch ex As Exception
                Throw ex
            End Try

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Forms table to include Scottish forms of contract...", status)

            ' Passing cmd keeps the 1.6.0 steps in this transaction, and that call commits and
            ' closes the connection.
            Call UpgradeDatabaseTo2007SCOT(strCurrentDatabaseVersion, cmd)

            OleDbConnection1.Close()

        Catch ex As Exception
            If cmd.Transaction IsNot Nothing AndAlso cmd.Transaction.Connection IsNot Nothing Then cmd.Transaction.Rollback()
            OleDbConnection1.Close()
            ' A progress value of -1 tells listeners the upgrade failed.
            RaiseEvent UpgradeDatabaseStatusReport(STR_DATABASE_UPGRADE_FAILED, -1)
            Throw New ProjectStoreException("Failed to upgrade database to 1.5.0.", ex)
        End Try

    End Sub

    Public Sub UpgradeDatabaseTo2007SCOT(ByVal strCurrentDatabaseVersion As String, Optional ByVal cmd As OleDbCommand = Nothing, Optional ByVal dbname As String = "")

        Dim status As Integer

        ' Only an exact "1.5.0" gets 17. For example, "1.5.1" falls through to 3.
        If strCurrentDatabaseVersion = "1.5.0" Then
            status = 17
        ElseIf strCurrentDatabaseVersion >= "1.3.0" AndAlso strCurrentDatabaseVersion < "1.5.0" Then
            status = 10
        ElseIf strCurrentDatabaseVersion = "1.2.0" Then
            status = 7
        Else
            status = 3
        End If

        'connect here, otherwise the cmd will be already included in a transaction
        If cmd Is Nothing Then
            Connect(dbname)
            cmd = OleDbConnection1.CreateCommand
            cmd.Transaction = OleDbConnection1.BeginTransaction
        End If

        ' The FormOfContractType change runs here only for exactly 1.5.0. Databases from 1.3.0 up
        ' to 1.5.0 already had it applied by UpgradeDatabaseTo2007 before it calls this method
        ' with the same version.
        RaiseEvent UpgradeDatabaseStatusReport("Database upgrade to 1.6.0 started...", status)
        Try
        'MODIFY
        If strCurrentDatabaseVersion = "1.5.0" Then

            'Now to do the same for the FormOfContractType field in the Contracts table
            ModifyFormOfContractTypeField(cmd)

        End If

        'Add new options fields into admin table
        AddOptionsFieldsIntoAdminTable(cmd)

        'make table for custom logos
        MakeCustomLogoTable(cmd)

        ' The three schema steps above run inside the Try, so their failures are rolled back by
        ' this method's handler.

            'MODIFY
            'now need to update the Contract Forms table
            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Contract Forms table...", status)
            Try
                Dim domContractForms As CaltaDor.CaltaDorType
                Dim contractform As Integer
                Dim rowFormData As DataRow
                Dim QUAVOVEXRole As String
                Dim content As String
                Dim tblContractForms As DataTable
                Dim pkColumns() As DataColumn

                domContractForms = New CaltaDor.CaltaDorType
                BuildContractFormDOM2007SCOT("", domContractForms)
                Dim intcontractFormCount As Integer = domContractForms.GetContractFormCount - 1

                'then do contract forms..
                tblContractForms = New DataTable
                With ContractFormsAdapter
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                End With
                ContractFormsAdapter.Fill(tblContractForms)

                'allow setting of primary key and add it to table to speed merge process up
                ReDim pkColumns(0)
                pkColumns(0) = tblContractForms.Columns(STR_DBFIELDNAME_ID)
                tblContractForms.PrimaryKey = pkColumns

                'NOTE that all contractforms adapter is doing is inserting the form name.
                For contractform = 0 To intcontractFormCount
                    Dim tempdom As New CaltaDor.CaltaDorType
                    tempdom.AddContractForm(domContractForms.GetContractFormAt(contractform))
                    QUAVOVEXRole = tempdom.GetContractForm().GetFormOfContractType().ToString
                    content = tempdom.getDOMNode.OuterXml.ToString

                    'insert data into data table
                    rowFormData = tblContractForms.NewRow()
                    rowFormData.Item(STR_DBFIELDNAME_ID) = QUAVOVEXRole
                    rowFormData.Item(STR_DBFIELDNAME_CONTENT) = content

                    tblContractForms.Rows.Add(rowFormData)
                Next

                ContractFormsAdapter.Update(tblContractForms)

                tblContractForms = Nothing

            Catch ex As Exception
                Throw ex
            End Try

            'MODIFY
            'following amendments to contract form descriptors in schema, need to redo form dom.
            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Forms table...", status)

            Try
                Dim domForms As New CaltaDor.CaltaDorType
                BuildFormDOM2007SCOT(domForms)

                Dim formCount As Integer = domForms.GetFormCount - 1

                Dim tblForms As New DataTable
                With FormsAdapter
                    .SelectCommand.Transaction = cmd.Transaction
                    .InsertCommand.Transaction = cmd.Transaction
                End With
                FormsAdapter.Fill(tblForms)

                Dim pkColumns(0) As DataColumn
                pkColumns(0) = tblForms.Columns(STR_DBFIELDNAME_ID)
                tblForms.PrimaryKey = pkColumns

                Dim form As Integer
                Dim formCode As String
                Dim content As String
                For form = 0 To formCount
                    Dim temporarydom As New CaltaDor.CaltaDorType
                    temporarydom.AddForm(domForms.GetFormAt(form))
                    formCode = temporarydom.GetForm.GetFormCode.ToString
                    content = temporarydom.getDOMNode.OuterXml.ToString
                    Dim docfrag As New Xml.XmlDocument
                    docfrag.LoadXml(content)
                    Dim frmDesc As New CaltaDor.FormDescriptor(docfrag.DocumentElement.FirstChild)
                    'insert data into data table
                    Dim rowFormData As DataRow = tblForms.NewRow()
                    rowFormData.Item(STR_DBFIELDNAME_ID) = formCode
                    rowFormData.Item(STR_DBFIELDNAME_CONTENT) = content
                    Dim contractSubType As String = ""
                    Dim QUAVOVEXFormCode As String = ""
                    GetContractTypeAndShortFormCode(formCode, contractSubType, QUAVOVEXFormCode)
                    rowFormData.Item(STR_DBFIELDNAME_CONTRACTTYPE) = contractSubType
                    rowFormData.Item(STR_DBFIELDNAME_SHORTFORMCODE) = QUAVOVEXFormCode
                    rowFormData.Item("FormTitle") = frmDesc.GetFormTitle.ToString
                    rowFormData.Item("FormRef") = frmDesc.GetFormRef.ToString
                    tblForms.Rows.Add(rowFormData)
                Next

                FormsAdapter.Update(tblForms)

                tblForms = Nothing

            Catch ex As Exception
                Throw ex
            End Try
            ' This commit also covers any work done earlier in the same transaction by
            ' UpgradeDatabaseTo2007.
            cmd.Transaction.Commit()
            OleDbConnection1.Close()

        Catch ex As Exception
            cmd.Transaction.Rollback()
            OleDbConnection1.Close()
            RaiseEvent UpgradeDatabaseStatusReport(STR_DATABASE_UPGRADE_FAILED, -1)
            Throw New ProjectStoreException("Failed to upgrade database to 1.6.0.", ex)
        End Try

    End Sub

    Public Sub UpgradeDatabaseTo2011Int(ByVal strCurrentDatabaseVersion As String, Optional ByVal cmd As OleDbCommand = Nothing, Optional ByVal dbname As String = "")
        Dim status As Integer = 100

        'connect here, otherwise the cmd will be already included in a transaction
        If cmd Is Nothing Then
            Connect(dbname)
            cmd = OleDbConnection1.CreateCommand
            cmd.Transaction = OleDbConnection1.BeginTransaction
        End If

        RaiseEvent UpgradeDatabaseStatusReport("Database upgrade to 2.2.5 started...", status)

        'MODIFY
        Try

            ' This DDL fails if the column already exists, which rolls back the transaction. The
            ' version stamp below is written in the same transaction, so both commit together or
            ' neither does.
            cmd.CommandText = "ALTER TABLE [Projects] ADD [ContractVersion] string (4)"
            'SQL is executed
            cmd.ExecuteNonQuery()
            SetDBVersionNumber(New Version(STR_VERSION_NUMBER), cmd)

            cmd.Transaction.Commit()
            OleDbConnection1.Close()
            RaiseEvent UpgradeDatabaseStatusReport("Upgrade to 2.2.5 completed successfully.", status)

        Catch ex As Exception
            cmd.Transaction.Rollback()
            OleDbConnection1.Close()
            RaiseEvent UpgradeDatabaseStatusReport(STR_DATABASE_UPGRADE_FAILED, -1)
            Throw New ProjectStoreException("Failed to upgrade database to 2.2.5.", ex)
        End Try
    End Sub

#End Region


End Class
