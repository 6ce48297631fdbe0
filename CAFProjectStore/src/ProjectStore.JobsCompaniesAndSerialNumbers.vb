' Handles jobs, companies, the serial number and schema upgrades. It deletes a job with its form
' links, and it adds, updates, repairs and deletes company records together with their role and
' contact rows. It also reads and advances the serial number and prefix held in the Admin table,
' and applies schema changes when the database is upgraded. All of this runs on the shared
' OleDbConnection1 and the control's ready-made adapters. Most multi-table changes begin one
' transaction, bind each adapter command they use to it, fill a DataTable by ID, mark or add rows,
' push them with Update and then commit; failures roll back and are rethrown as
' ProjectStoreException. Company changes are then copied into the in-memory AddressBookDataSet.
' DeleteCompanyRoles and DeleteCompanyContacts serve both deletion and update, and the upgrade
' helpers run on a caller's command, so they share its connection and transaction.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ADODB
Imports System.Text
Imports ADOX
Imports CaltaDor
Imports CAFCommon

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Removes every row of the cached forms-in-project table and then the job's own Projects row
    ''' in one transaction, so either both deletes are written or neither is, and then drops the job
    ''' from m_ProjectsTable.
    ''' </summary>
    Public Sub DeleteJob(ByVal strJobID As String)

        Dim DBTrans As OleDbTransaction = Nothing

        Try

            ' The transaction is started on the shared connection, so every adapter command used
            ' below must be bound to it before it runs.
            DBTrans = OleDbConnection1.BeginTransaction()

            Dim dtblFormsInProject As New DataTable       'Table to delete the forms in project with job row 
            Dim dtblJob As New DataTable
            Dim OleDbDataAdapter1 As OleDbDataAdapter = FormsInProjectAdapter

            ' FormsInProjectAdapter is shared, so its Select and Delete commands are pointed at
            ' this transaction before Update issues any deletes.
            OleDbDataAdapter1.SelectCommand.Transaction = DBTrans
            OleDbDataAdapter1.DeleteCommand.Transaction = DBTrans
            'Retrieve the correct row 
            If m_FormsInProjectTable Is Nothing Then
                ' The cached table is loaded for this job only when nothing is cached yet; a cache
                ' already present is used as it stands.
                m_FormsInProjectTable = GetFormsInProject(strJobID)
            End If
            'Delete 
            For i As Integer = 0 To m_FormsInProjectTable.Rows.Count - 1
                ' Delete on a row that came from the database only marks it as Deleted, so the row
                ' count stays fixed while the index loop runs.
                m_FormsInProjectTable.Rows(i).Delete()
            Next
            ' Update turns each row marked Deleted into a DELETE command that runs inside DBTrans.
            OleDbDataAdapter1.Update(m_FormsInProjectTable)
            OleDbDataAdapter1 = Nothing

            Dim oleDbDataAdapter2 As OleDbDataAdapter = ProjectAdapter
            oleDbDataAdapter2.SelectCommand.Transaction = DBTrans
            oleDbDataAdapter2.DeleteCommand.Transaction = DBTrans
            ' The Projects select is keyed on the ID parameter, so the fill returns at most the
            ' one job row; if the ID matches nothing, Rows(0) throws and the catch rolls back the
            ' link deletes.
            oleDbDataAdapter2.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strJobID
            oleDbDataAdapter2.Fill(dtblJob)
            dtblJob.Rows(0).Delete()
            oleDbDataAdapter2.Update(dtblJob)

            DBTrans.Commit()

            ' The in-memory projects table is changed only after the commit, so a failed database
            ' delete leaves it untouched; Find uses that table's primary key.
            m_ProjectsTable.Rows.Find(strJobID).Delete()

        Catch ex As Exception
            ' The caller gets a ProjectStoreException that wraps the original error.
            DBTrans.Rollback()
            Throw New ProjectStoreException("Error deleting job.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes one job-to-form link row, keyed on job ID and form ID, and writes it at once without
    ''' starting a transaction of its own.
    ''' </summary>
    Public Sub DeleteForm(ByVal strFormID As String, ByVal strJobID As String)
        Try

            Dim dtblFormsInProject As New DataTable
            Dim dtblFormDetails As New DataTable
            Dim oleDbDataAdapter As OleDbDataAdapter = FormsInProjectAdapter
            
            'Retrieve the correct rows 
            If m_FormsInProjectTable Is Nothing Then m_FormsInProjectTable = GetFormsInProject(strJobID)
            ' Find takes the key values in primary-key column order: job ID first, then form ID.
            ' If no row matches, Find returns Nothing and the Delete call throws, which reaches
            ' the catch.
            m_FormsInProjectTable.Rows.Find(New String() {strJobID, strFormID}).Delete()

            oleDbDataAdapter.Update(m_FormsInProjectTable)

        Catch ex As Exception
            Throw New ProjectStoreException("Error deleting job.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a company's role rows, contact rows and company row under one transaction, then
    ''' removes its Companies_and_Roles and Companies rows from AddressBookDataSet before
    ''' committing. An exception during the in-memory step therefore still rolls back the database
    ''' deletes.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub DeleteCompany(ByVal company As ContactType)
        Dim dtblCompanyDeletedTable As New DataTable
        Dim DBTrans As OleDbTransaction
        Dim oleDbDataAdapter As OleDbDataAdapter
        Dim drCompaniesRow As AddressBookDataSet.CompaniesRow
        Dim drCA_Roles() As DataRow

        Try
            DBTrans = OleDbConnection1.BeginTransaction()
            oleDbDataAdapter = CompanyAdapter
            ' The child role and contact rows are deleted before the company row, all through the
            ' same transaction.
            DeleteCompanyRoles(company, DBTrans)
            DeleteCompanyContacts(company, DBTrans)
            oleDbDataAdapter.SelectCommand.Transaction = DBTrans
            oleDbDataAdapter.DeleteCommand.Transaction = DBTrans
            ' Every lookup is keyed on the company's global ID as a string, so the adapters, the
            ' address book and the filter strings all match on that same value.
            oleDbDataAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = company.GetGlobalID().ToString()
            oleDbDataAdapter.Fill(dtblCompanyDeletedTable)

            For Each myRow As DataRow In dtblCompanyDeletedTable.Rows
                myRow.Delete()
            Next
            oleDbDataAdapter.Update(dtblCompanyDeletedTable)
            oleDbDataAdapter = Nothing

            drCompaniesRow = Me.AddressBookDataSet.Companies.FindByID(company.GetGlobalID().ToString())
            If drCompaniesRow IsNot Nothing Then drCompaniesRow.CompanyName = company.GetCompanyName().ToString()

            ' The filter is built from the ID; for an ID of abc it reads CompanyID='abc' and
            ' returns every role row of that company.
            drCA_Roles = Me.AddressBookDataSet.Companies_and_Roles.Select("CompanyID='" & company.GetGlobalID().ToString() & "'")
            For intCA_RolesIndex As Integer = 0 To drCA_Roles.Length - 1
                Me.AddressBookDataSet.Companies_and_Roles.RemoveCompanies_and_RolesRow(DirectCast(drCA_Roles(intCA_RolesIndex), AddressBookDataSet.Companies_and_RolesRow))
            Next
            Me.AddressBookDataSet.Companies.FindByID(company.GetGlobalID().ToString())
            If drCompaniesRow IsNot Nothing Then Me.AddressBookDataSet.Companies.RemoveCompaniesRow(drCompaniesRow)
            DBTrans.Commit()
        Catch ex As Exception
            If DBTrans IsNot Nothing Then DBTrans.Rollback()
            Throw New ProjectStoreException("Error saving company details.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a new Companies row with the issuer flag set to 1, plus a Companies and Roles row for
    ''' the issuer role, under the caller's transaction. Nothing is committed here. Rows(0) is the
    ''' row added here only when the fill finds no row for this ID, so the method expects a company
    ''' that is not stored yet.
    ''' </summary>
    Private Sub CreateIssuer(ByVal issuer As CaltaDor.ContactType, ByVal trans As OleDbTransaction)
        Dim dtblIssuer As New DataTable
        Dim drIssuerRow As DataRow
        Dim dtblCompanyRole As New DataTable

        Dim oleDbDataAdapter As OleDbDataAdapter = CompanyAdapter

        oleDbDataAdapter.SelectCommand.Transaction = trans
        oleDbDataAdapter.UpdateCommand.Transaction = trans
        oleDbDataAdapter.InsertCommand.Transaction = trans
        oleDbDataAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = issuer.GetGlobalID().ToString()
        ' The fill runs before NewRow so that the empty DataTable takes on the Companies column
        ' schema.
        oleDbDataAdapter.Fill(dtblIssuer)

        drIssuerRow = dtblIssuer.NewRow
        dtblIssuer.Rows.Add(drIssuerRow)

        dtblIssuer.Rows(0)(STR_DBFIELDNAME_ID) = issuer.GetGlobalID().ToString()
        dtblIssuer.Rows(0)(STR_DBFIELDNAME_COMPANYNAME) = issuer.GetCompanyName().ToString()
        dtblIssuer.Rows(0)(STR_DBFIELDNAME_ISSUER) = 1

        Dim issuerDoc As New CaltaDorType
        ' The contact is stored wrapped in a fresh CaltaDorType document, the same form
        ' UpdateCompany uses for new rows.
        issuerDoc.AddCompany(New CaltaDor.ContactType(issuer.getDOMNode()))
        dtblIssuer.Rows(0).Item(STR_DBFIELDNAME_CONTENT) = issuerDoc.getDOMNode().OuterXml
        oleDbDataAdapter.Update(dtblIssuer)

        '' update the Company and roles
        Dim oleDbDataAdapter2 As OleDbDataAdapter = CompanyRolesAdapter
        oleDbDataAdapter2.SelectCommand.Transaction = trans
        oleDbDataAdapter2.InsertCommand.Transaction = trans
        oleDbDataAdapter2.UpdateCommand.Transaction = trans

        oleDbDataAdapter2.SelectCommand.Parameters(STR_DBFIELDNAME_COMPANYID).Value = issuer.GetGlobalID().ToString()

        oleDbDataAdapter2.Fill(dtblCompanyRole)

        drIssuerRow = dtblCompanyRole.NewRow
        dtblCompanyRole.Rows.Add(drIssuerRow)

        dtblCompanyRole.Rows(0)(STR_DBFIELDNAME_COMPANYID) = issuer.GetGlobalID().ToString()
        ' The role value is the constant STR_DBTABLENAME_ISSUER, and it is linked to the company
        ' through CompanyID.
        dtblCompanyRole.Rows(0)(STR_DBFIELDNAME_COMPANYROLE) = ProjectStore.STR_DBTABLENAME_ISSUER

        oleDbDataAdapter2.Update(dtblCompanyRole)

    End Sub

    ''' <summary>
    ''' Opens the named database and rewrites, through UpdateCompany, every company whose stored
    ''' document has TeamMember as its root. It then stamps the current version number and closes
    ''' the connection.
    ''' </summary>
    Public Sub RepairDemoCompany(ByVal dbname As String)
        Dim oleDbDataReader As OleDbDataReader = Nothing

        Try
            Connect(dbname)

            Dim dtbl1 As New DataTable
            dtbl1.Columns.Add(STR_DBFIELDNAME_ID)
            dtbl1.Columns.Add(STR_DBFIELDNAME_CONTENT)

            Dim oleDbCommand As OleDbCommand = OleDbConnection1.CreateCommand
            oleDbCommand.CommandText = "SELECT ID, CONTENT FROM Companies"
            ' The reader holds the connection while it is open, so matching rows are first copied
            ' into dtbl1 and the updates run only after the reader is closed.
            oleDbDataReader = oleDbCommand.ExecuteReader
            While oleDbDataReader.Read
                Dim dom As New System.Xml.XmlDocument
                ' GetString throws when CONTENT is null, and LoadXml throws when the text is not
                ' well-formed XML; either failure goes to the catch.
                dom.LoadXml(oleDbDataReader.GetString(1))
                Dim company As New CaltaDor.ContactType(dom)
                ' Only companies whose stored document has TeamMember as its root are rewritten;
                ' UpdateCompany wraps such documents in a CaltaDorType.
                If company.getDOMNode().OwnerDocument.DocumentElement.LocalName = "TeamMember" Then
                    Dim myRow As DataRow = dtbl1.NewRow
                    myRow.Item(STR_DBFIELDNAME_ID) = oleDbDataReader.GetString(0)
                    myRow.Item(STR_DBFIELDNAME_CONTENT) = oleDbDataReader.GetString(1)
                    dtbl1.Rows.Add(myRow)
                End If
            End While
            oleDbDataReader.Close()

            For Each myrow As DataRow In dtbl1.Rows
                Dim xmlDOM As New System.Xml.XmlDocument
                xmlDOM.LoadXml(CStr(myrow.Item(STR_DBFIELDNAME_CONTENT)))
                Dim myCompany As New CaltaDor.ContactType(xmlDOM)
                ' The repaired company already has a row, so UpdateCompany takes its TeamMember
                ' branch and stores the document wrapped in CaltaDorType. Passing False means no
                ' CompanyDetailsChanged event is raised.
                UpdateCompany(myCompany, False)
            Next

            ' Update the database version number
            SetDBVersionNumber(New Version(STR_VERSION_NUMBER), oleDbCommand)

            ' Success closes the connection here, as the catch does on failure.
            OleDbConnection1.Close()
        Catch ex As Exception
            If oleDbDataReader IsNot Nothing Then oleDbDataReader.Close()
            OleDbConnection1.Close()
            Throw New ProjectStoreException("Error while trying to repair corrupted company.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts or updates a company row together with its role and contact rows in one transaction,
    ''' then mirrors the name and roles into AddressBookDataSet. The event is raised only when
    ''' blnIsEditorOpened is True.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub UpdateCompany(ByVal company As CaltaDor.ContactType, ByVal blnIsEditorOpened As Boolean)
        Dim dtblCompany As New DataTable
        Dim DBTrans As OleDbTransaction = Nothing
        Dim drNewRow As DataRow
        Dim blnFound As Boolean = False
        Dim blnAddedNewIssuer As Boolean = False
        Dim drAddressBookCompanyRow As AddressBookDataSet.CompaniesRow
        Dim drCA_Roles() As DataRow
        Dim drAddressBookCARow As AddressBookDataSet.Companies_and_RolesRow
        Dim oleDbDataAdapter As OleDbDataAdapter
        Dim companyDetail As String

        Try
            DBTrans = OleDbConnection1.BeginTransaction()
            oleDbDataAdapter = CompanyAdapter
            oleDbDataAdapter.UpdateCommand.Transaction = DBTrans
            oleDbDataAdapter.SelectCommand.Transaction = DBTrans
            oleDbDataAdapter.InsertCommand.Transaction = DBTrans
            oleDbDataAdapter.DeleteCommand.Transaction = DBTrans
            oleDbDataAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = company.GetGlobalID().ToString()
            ' The fill returns the existing row for this ID, if there is one; every later write
            ' goes through Rows(0).
            oleDbDataAdapter.Fill(dtblCompany)

            ' No stored row means a new company. It gets Issuer 0, and blnAddedNewIssuer is set,
            ' which picks the wrapping branch below.
            If dtblCompany.Rows.Count = 0 Then
                drNewRow = dtblCompany.NewRow
                dtblCompany.Rows.Add(drNewRow)
                dtblCompany.Rows(0)(STR_DBFIELDNAME_ID) = company.GetGlobalID().ToString()
                dtblCompany.Rows(0)(STR_DBFIELDNAME_ISSUER) = 0
                blnAddedNewIssuer = True
            End If
            'We only need the issuer document
            If blnAddedNewIssuer Then
                ' New rows, and below any document rooted at TeamMember, are stored wrapped in a
                ' fresh CaltaDorType; any other document is stored whole as its owner document's
                ' XML.
                Dim issuerDoc As New CaltaDorType
                issuerDoc.AddCompany(New CaltaDor.ContactType(company.getDOMNode()))
                companyDetail = issuerDoc.getDOMNode().OuterXml
            ElseIf Not company.getDOMNode().OwnerDocument.DocumentElement Is Nothing AndAlso _
                company.getDOMNode().OwnerDocument.DocumentElement.LocalName = "TeamMember" Then
                Dim issuerDoc As New CaltaDorType
                issuerDoc.AddCompany(New CaltaDor.ContactType(company.getDOMNode()))
                companyDetail = issuerDoc.getDOMNode().OuterXml
            Else
                companyDetail = company.getDOMNode().OwnerDocument.OuterXml.ToString()

            End If
            ' When companyDetail is empty, an existing row keeps its earlier CONTENT and a new row
            ' leaves CONTENT unset.
            If companyDetail <> "" Then
                'Only allow non zero Documents into the table.
                dtblCompany.Rows(0).Item(STR_DBFIELDNAME_CONTENT) = companyDetail
            End If


            dtblCompany.Rows(0)(STR_DBFIELDNAME_COMPANYNAME) = company.GetCompanyName().ToString()

            ' Existing role rows for the company are deleted inside DBTrans. The returned table
            ' supplies the schema for the new role rows, which are inserted later by
            ' CompanyRolesAdapter.Update.
            Dim dtblCompanyRoles As DataTable = DeleteCompanyRoles(company, DBTrans)
            ' DeleteCompanyRoles binds only the Select and Delete commands, so the Insert command
            ' is bound to the transaction here.
            CompanyRolesAdapter.InsertCommand.Transaction = DBTrans
            For intCompanyRoleIndex As Integer = 0 To company.GetCompanyRoleCount() - 1
                ' An exception raised while handling one role is discarded, and the loop moves on
                ' to the next role index.
                Try
                    For Each aRow As DataRow In dtblCompanyRoles.Rows
                        If aRow.Item(STR_DBFIELDNAME_COMPANYID) = company.GetGlobalID().ToString() AndAlso aRow.Item(STR_DBFIELDNAME_COMPANYROLE) = company.GetCompanyRoleAt(intCompanyRoleIndex).ToString() Then
                            blnFound = True
                            Exit For
                        End If
                    Next

                    If Not blnFound Then
                        drNewRow = dtblCompanyRoles.NewRow
                        drNewRow.Item(STR_DBFIELDNAME_COMPANYID) = company.GetGlobalID().ToString()
                        drNewRow.Item(STR_DBFIELDNAME_COMPANYROLE) = company.GetCompanyRoleAt(intCompanyRoleIndex).ToString
                        dtblCompanyRoles.Rows.Add(drNewRow)
                    End If
                Catch ex As Exception

                End Try
            Next

            ' Contacts follow the same pattern: delete the stored rows, then add one row per
            ' current contact, made of the company ID and the contact name.
            Dim dtblCompanyContacts As DataTable = DeleteCompanyContacts(company, DBTrans)
            CompanyContactsAdapter.InsertCommand.Transaction = DBTrans
            ' When HasContact is False, no contact rows are added, so the company ends up with
            ' none stored.
            If company.HasContact() Then
                For intContactIndex As Integer = 0 To company.GetContactCount() - 1
                    drNewRow = dtblCompanyContacts.NewRow
                    drNewRow.Item(STR_DBFIELDNAME_COMPANYID) = company.GetGlobalID().ToString
                    drNewRow.Item(STR_DBFIELDNAME_CONTACTNAME) = company.GetContactAt(intContactIndex).GetContactName().ToString
                    dtblCompanyContacts.Rows.Add(drNewRow)
                Next
            End If

            ' Company, roles and contacts are written in that order, all inside DBTrans.
            oleDbDataAdapter.Update(dtblCompany)
            CompanyRolesAdapter.Update(dtblCompanyRoles)
            CompanyContactsAdapter.Update(dtblCompanyContacts)

            oleDbDataAdapter = Nothing

            DBTrans.Commit()
            ' DBTrans is cleared after the commit, so an exception in the address-book step below
            ' does not try to roll back.
            DBTrans = Nothing

            ' The address book is loaded on first use, before the mirrored rows are looked up in
            ' it.
            If Not m_blnIsAddressBookInitialised Then
                GetAddressBook()
            End If

            drAddressBookCompanyRow = Me.AddressBookDataSet.Companies.FindByID(company.GetGlobalID().ToString())
            ' A company missing from the address book is added with IsIssuer 0, the same value
            ' written for new database rows.
            If drAddressBookCompanyRow Is Nothing Then
                drAddressBookCompanyRow = Me.AddressBookDataSet.Companies.NewCompaniesRow
                drAddressBookCompanyRow.ID = company.GetGlobalID().ToString()
                drAddressBookCompanyRow.IsIssuer = 0
                Me.AddressBookDataSet.Companies.AddCompaniesRow(drAddressBookCompanyRow)

            End If

            drAddressBookCompanyRow.CompanyName = company.GetCompanyName().ToString()

            ' Every cached role row of the company is removed first, so the roles can be rebuilt
            ' from the company's current list.
            drCA_Roles = Me.AddressBookDataSet.Companies_and_Roles.Select("CompanyID='" & company.GetGlobalID().ToString() & "'")
            For intCA_RolesIndex As Integer = 0 To drCA_Roles.Length - 1
                Me.AddressBookDataSet.Companies_and_Roles.RemoveCompanies_and_RolesRow(DirectCast(drCA_Roles(intCA_RolesIndex), AddressBookDataSet.Companies_and_RolesRow))
            Next
            ' blnFound still holds its value from the database loop, so it is reset before the
            ' address-book loop.
            blnFound = False

            For intCompanyRoleIndex As Integer = 0 To company.GetCompanyRoleCount() - 1
                drCA_Roles = Me.AddressBookDataSet.Companies_and_Roles.Select("CompanyID='" & company.GetGlobalID().ToString() & "'")
                For Each aRow As DataRow In drCA_Roles
                    If aRow.Item(STR_DBFIELDNAME_COMPANYID) = company.GetGlobalID().ToString() AndAlso aRow.Item(STR_DBFIELDNAME_COMPANYROLE) = company.GetCompanyRoleAt(intCompanyRoleIndex).ToString() Then
                        blnFound = True
                        Exit For
                    End If
                Next

                If Not blnFound Then
                    drAddressBookCARow = Me.AddressBookDataSet.Companies_and_Roles.NewCompanies_and_RolesRow
                    drAddressBookCARow.CompanyID = company.GetGlobalID().ToString()
                    drAddressBookCARow.CompanyRole = company.GetCompanyRoleAt(intCompanyRoleIndex).ToString
                    Me.AddressBookDataSet.Companies_and_Roles.AddCompanies_and_RolesRow(drAddressBookCARow)

                End If
            Next

            ' Listeners get the ID and the company object only when the caller says the editor is
            ' open.
            If blnIsEditorOpened = True Then
                RaiseEvent CompanyDetailsChanged(company.GetGlobalID().ToString(), company)
            End If

        Catch ex As Exception
            ' DBTrans is Nothing here once committed or when it was never begun.
            If DBTrans IsNot Nothing Then DBTrans.Rollback()
            Throw New ProjectStoreException("Error updating/adding company details.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every role row for the company, marks each one Deleted and sends the deletes through
    ''' trans. It returns the table, so callers can use its schema for new rows. Only the Select and
    ''' Delete commands are bound to trans here.
    ''' </summary>
    Private Function DeleteCompanyRoles(ByVal company As CaltaDor.ContactType, ByVal trans As OleDbTransaction) As DataTable

        Dim dtblCompanyRoles As New DataTable
        Dim oleDbDataAdapter As OleDbDataAdapter = CompanyRolesAdapter
        oleDbDataAdapter.SelectCommand.Transaction = trans
        oleDbDataAdapter.DeleteCommand.Transaction = trans
        oleDbDataAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_COMPANYID).Value = company.GetGlobalID().ToString()
        oleDbDataAdapter.Fill(dtblCompanyRoles)

        ' Rows loaded from the database are only marked by Delete, so changing them while
        ' enumerating Rows does not disturb the For Each.
        For Each myRow As DataRow In dtblCompanyRoles.Rows
            myRow.Delete()
        Next
        oleDbDataAdapter.Update(dtblCompanyRoles)
        oleDbDataAdapter = Nothing

        Return dtblCompanyRoles
    End Function

    ''' <summary>
    ''' Works like DeleteCompanyRoles but on the company's contact rows, using
    ''' CompanyContactsAdapter; the caller binds the Insert command itself.
    ''' </summary>
    Private Function DeleteCompanyContacts(ByVal company As CaltaDor.ContactType, ByVal trans As OleDbTransaction) As DataTable
        Dim dtblCompanyContacts As New DataTable

        Dim oleDbDataAdapter As OleDbDataAdapter = CompanyContactsAdapter
        oleDbDataAdapter.SelectCommand.Transaction = trans
        oleDbDataAdapter.DeleteCommand.Transaction = trans
        oleDbDataAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_COMPANYID).Value = company.GetGlobalID().ToString
        oleDbDataAdapter.Fill(dtblCompanyContacts)

        For Each myRow As DataRow In dtblCompanyContacts.Rows
            myRow.Delete()
        Next
        oleDbDataAdapter.Update(dtblCompanyContacts)
        oleDbDataAdapter = Nothing

        Return dtblCompanyContacts
    End Function

    ' Sets the serial number's prefix in admin table
    Public Sub SetSerialNumPrefix(ByVal strNewValue As String)
        Try
            ' The Admin settings live in the row whose ID is the text 1; the new prefix is passed
            ' as a positional ? parameter.
            Dim strSQL As String = "UPDATE [Admin] SET [Serial Prefix] = ? WHERE ID = ""1"""

            Dim oleDbCommand As OleDbCommand = OleDbConnection1.CreateCommand
            oleDbCommand.CommandText = strSQL
            ' OleDb binds parameters by position, so the name is not used. A Nothing argument is
            ' stored as an empty string.
            oleDbCommand.Parameters.AddWithValue("@SerialPrefix", If(strNewValue, String.Empty))
            oleDbCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' Only the message text is kept; the new exception carries no inner exception.
            Throw New ProjectStoreException("Unable to set Serial Number Prefix" & ex.Message, Nothing)
        End Try
    End Sub

    Public Function GetSerialNumPrefix() As String
        Dim strSerialNumberPrefix As String

        Try
            Dim strSQL As String = "SELECT [Serial Prefix] FROM [Admin] WHERE  [ID] = ""1"""
            Dim oleDbCommand As OleDbCommand = OleDbConnection1.CreateCommand

            oleDbCommand.CommandText = strSQL
            ' When there is no Admin row, ExecuteScalar returns Nothing and so does the method; a
            ' null column value makes CStr throw, which is rethrown as ProjectStoreException.
            strSerialNumberPrefix = CStr(oleDbCommand.ExecuteScalar())

        Catch ex As Exception
            Throw New ProjectStoreException("Get Serial Number Prefix error " & ex.Message, Nothing)

        End Try

        Return strSerialNumberPrefix
    End Function

    ''' <summary>
    ''' Reads the Serial Number column of the Admin row as text.
    ''' </summary>
    Public Function GetSerialNumber() As String
        Dim strSerialNumber As String

        Try
            Dim strSQL As String = "SELECT [Serial Number] FROM [Admin] WHERE  [ID] = ""1"""
            Dim oleDbCommand As OleDbCommand = OleDbConnection1.CreateCommand

            oleDbCommand.CommandText = strSQL
            strSerialNumber = CStr(oleDbCommand.ExecuteScalar())
        Catch ex As Exception
            Throw New ProjectStoreException("Get Serial Number error " & ex.Message, Nothing)
        End Try

        Return strSerialNumber
    End Function

    ''' <summary>
    ''' Reads the stored serial number, adds one and writes it back as text; for example "41"
    ''' becomes "42".
    ''' </summary>
    Public Sub IncrementSerialNumber()
        Try
            Dim strSerialNumber As String = GetSerialNumber()
            ' CInt throws when the stored text is not a whole number, and the catch wraps that
            ' error.
            strSerialNumber = CStr(CInt(strSerialNumber) + 1)

            ' The new number is placed in the SQL text as a quoted string literal, so the column
            ' stays text.
            Dim strSQL As String = "UPDATE [Admin] SET [Serial Number] = """ & strSerialNumber & """ WHERE ID = '1'"
            Dim oleDbCommand As OleDbCommand = OleDbConnection1.CreateCommand
            oleDbCommand.CommandText = strSQL
            oleDbCommand.ExecuteNonQuery()
        Catch ex As Exception
            Throw New ProjectStoreException("Increment Serial Number error " & ex.Message, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the caller's command, so it shares that command's connection and transaction.
    ''' </summary>
    Private Sub UpgradeUsersTable(ByVal cmd As OleDbCommand)
        'Delete the table's content
        cmd.CommandText = "DELETE FROM  [Users]"
        ' The Users table is emptied first, so the column changes and the four-column key below
        ' are applied to a table with no rows.
        cmd.ExecuteNonQuery()

        'Update the table properties
        cmd.CommandType = CommandType.Text
        ' ID, Machine ID, Record ID and Record Type become 255-character text columns, and Time
        ' Last Used becomes a date column.
        cmd.CommandText = "ALTER TABLE [Users] ALTER COLUMN [ID] string (255)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "ALTER TABLE [Users] ALTER COLUMN [Machine ID] string (255)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "ALTER TABLE [Users] ALTER COLUMN [Record ID] string (255)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "ALTER TABLE [Users] ALTER COLUMN [Record Type] string (255)"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "ALTER TABLE [Users] ALTER COLUMN [Time Last Used] date"
        cmd.ExecuteNonQuery()

        'Add constrant
        cmd.CommandText = "ALTER TABLE [Users] ADD CONSTRAINT idKey PRIMARY KEY (ID, [Machine ID], [Record ID], [Record Type])"
        ' The primary key spans the four columns, so a row is unique by its combination of user,
        ' machine, record and record type.
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Makes the ID column of Role Forms, Forms and Instruction Item Types the primary key, each
    ''' under the constraint name idKey, with one statement per command run.
    ''' </summary>
    Private Sub SetPrimaryKeys(ByVal cmd As OleDbCommand)
        'Set the ID column of the Role Forms table to the correct size
        cmd.CommandText = "ALTER TABLE [Role Forms] ALTER COLUMN [ID] string (128) "
        cmd.ExecuteNonQuery()

        ' Role Forms ID is first resized to 128 characters and then declared as the key in a
        ' second statement.
        cmd.CommandText = "ALTER TABLE [Role Forms] ALTER COLUMN [ID] string (128) CONSTRAINT idKey PRIMARY KEY"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "ALTER TABLE [Forms] ALTER COLUMN [ID] string (20) CONSTRAINT idKey PRIMARY KEY"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "ALTER TABLE [Instruction Item Types] ALTER COLUMN [ID] string (128) CONSTRAINT idKey PRIMARY KEY"
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Sets the Contract Forms ID column and the FormOfContractType columns of Projects and Forms
    ''' to 20-character text.
    ''' </summary>
    Private Sub ModifyFormOfContractTypeField(ByVal cmd As OleDbCommand)
        'Update the table properties
        cmd.CommandText = "ALTER TABLE [Contract Forms] ALTER COLUMN [ID] string (20)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Projects] ALTER COLUMN [FormOfContractType] string (20)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Forms] ALTER COLUMN [FormOfContractType] string (20)"
        cmd.ExecuteNonQuery()


    End Sub

    ''' <summary>
    ''' Adds a 36-character Currency column and a 255-character Output Directory column to Admin.
    ''' </summary>
    Private Sub AddOptionsFieldsIntoAdminTable(ByVal cmd As OleDbCommand)
        cmd.CommandText = "ALTER TABLE [Admin] ADD [Currency] string (36)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "ALTER TABLE [Admin] ADD [Output Directory] string (255)"
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Alters the Projects OutputDirectory column, writes STR_VERSION_NUMBER as the database
    ''' version, commits and closes the connection. It reports start and success with a level chosen
    ''' from the current version, and reports -1 on failure.
    ''' </summary>
    Public Sub UpgradeDatabaseTo2007patch(ByVal strCurrentDatabaseVersion As String, _
                                          Optional ByVal cmd As OleDbCommand = Nothing, _
                                           Optional ByVal dbname As String = "")
        Dim intUpgradeDBLevel As Integer
        ' The level is only passed on as the second argument of UpgradeDatabaseStatusReport.
        If strCurrentDatabaseVersion = "1.6.0" Then
            intUpgradeDBLevel = 42
        ElseIf strCurrentDatabaseVersion = "1.5.0" Then
            intUpgradeDBLevel = 17
        ElseIf strCurrentDatabaseVersion >= "1.3.0" AndAlso strCurrentDatabaseVersion < "1.5.0" Then
            ' The range test compares strings, not numbers: "1.4.0" is at least "1.3.0" and below
            ' "1.5.0", so it gets 10, while "1.1.0" falls through to 3.
            intUpgradeDBLevel = 10
        ElseIf strCurrentDatabaseVersion = "1.2.0" Then
            intUpgradeDBLevel = 7
        Else
            intUpgradeDBLevel = 3
        End If
        
        ' Without a command from the caller, the method connects to dbname and starts its own
        ' transaction. A command passed in must already carry a transaction, because Commit and
        ' Rollback are called through cmd.Transaction.
        If cmd Is Nothing Then
            Connect(dbname)
            cmd = OleDbConnection1.CreateCommand
            cmd.Transaction = OleDbConnection1.BeginTransaction()
        End If

        RaiseEvent UpgradeDatabaseStatusReport("Database upgrade to 1.6.1 started...", intUpgradeDBLevel)
        Try

            'Modify the OutputDirectory field of the project table from TEXT(255) to STRING(255)
            cmd.CommandText = "ALTER TABLE [Projects] ALTER COLUMN [OutputDirectory] string (255)"
            cmd.ExecuteNonQuery()

            SetDBVersionNumber(New Version(STR_VERSION_NUMBER), cmd)

            ' The transaction is committed and the connection closed even when the caller supplied
            ' the command.
            cmd.Transaction.Commit()
            OleDbConnection1.Close()

            RaiseEvent UpgradeDatabaseStatusReport("Upgrade to 1.6.1 completed successfully.", intUpgradeDBLevel)
        Catch ex As Exception
            ' On failure the transaction is rolled back, the connection closed and a -1 status
            ' raised before the wrapped error is thrown.
            cmd.Transaction.Rollback()
            OleDbConnection1.Close()
            RaiseEvent UpgradeDatabaseStatusReport(STR_DATABASE_UPGRADE_FAILED, -1)
            Throw New ProjectStoreException("Failed to upgrade database to 1.6.1.", ex)
        End Try

    End Sub

End Class
