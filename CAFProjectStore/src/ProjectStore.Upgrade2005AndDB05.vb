Imports CAFCore.DB
Imports System.Data.OleDb
Imports CAFCore.Utils
Imports CaltaDor
Imports ADOX
Imports VB = Microsoft.VisualBasic

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

#Region "Constants"


#End Region

#Region "Custom Events"

#End Region

    ' Upgrades database to 2.2.0.
    Public Sub UpgradeDatabaseToDB05(ByVal strCurrentDatabaseVersion As String, Optional ByVal cmd As System.Data.OleDb.OleDbCommand = Nothing, Optional ByVal dbname As String = "")

        Dim intUpgradeTotalToReport As Integer

        ' For any other version the total stays at Integer's default of 0. The value is only
        ' passed along in status reports.
        If strCurrentDatabaseVersion = "1.6.1" Then
            intUpgradeTotalToReport = 46
        End If

        ' With no command supplied, this method opens its own connection and transaction.
        ' Otherwise every step joins the caller's transaction, so one rollback undoes the whole
        ' chain of upgrades.
        If cmd Is Nothing Then
            Connect(dbname)
            cmd = OleDbConnection1.CreateCommand
            cmd.Transaction = OleDbConnection1.BeginTransaction
        End If

        RaiseEvent UpgradeDatabaseStatusReport("Database upgrade to 2.2.0 started...", intUpgradeTotalToReport)

        Try

            '======= PROCESS THE CONTRACT FORMS TABLE =============================================================================

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Contract Forms table...", intUpgradeTotalToReport)

            Try

                ' 1. Build a list of the content for all contract forms in the new format from the DOM
                ' 2. Clear out the contract form table data
                ' 3. Copy in the contract form data in the new format
                '     - This involves deconstructing the DOM into relevant fields and adapting to the new database structure for contract forms

                ' Be a good citizen and restore the original database before we exit

                Dim objContractFormDOM As New CaltaDor.CaltaDorType
                Dim intSourceCounter As Integer
                Dim drnew As DataRow
                Dim strContentDOM As String, strContractType As String

                ' Read contract form details from the DOM
                BuildContractFormDOMDB05("", objContractFormDOM)

                ' Get hold of a table that represents the destination table schema
                Dim dt As New DataTable
                ' With a local transaction pending on the connection, OleDb refuses to run a
                ' command whose Transaction is not set. So Fill and Update must both carry the
                ' shared transaction.
                ContractFormsAdapter.SelectCommand.Transaction = cmd.Transaction
                ContractFormsAdapter.InsertCommand.Transaction = cmd.Transaction
                ContractFormsAdapter.Fill(dt)

                Dim pk(0) As DataColumn
                pk(0) = dt.Columns(STR_DBFIELDNAME_ID)
                ' The primary key makes dt enforce unique IDs. Rows.Add then throws
                ' ConstraintException if a new ID matches a filled row or an earlier form with the
                ' same contract type. That exception reaches the outer handler, which rolls
                ' everything back.
                dt.PrimaryKey = pk

                ' Add each form in the DOM to the form table
                For intSourceCounter = 0 To objContractFormDOM.GetContractFormCount - 1
                    ' Create a new form DOM and add the current form to it
                    Dim ContractFormDOM As New CaltaDor.CaltaDorType
                    ' Each form is copied into its own DOM so that OuterXml below holds just this
                    ' one form and not the whole list.
                    ContractFormDOM.AddContractForm(objContractFormDOM.GetContractFormAt(intSourceCounter))

                    ' Extract data details from the DOM
                    strContractType = ContractFormDOM.GetContractForm.GetFormOfContractType.ToString
                    strContentDOM = ContractFormDOM.getDOMNode.OuterXml.ToString

                    ' Import contract form DOM and aspects into the database
                    drnew = dt.NewRow
                    ' The contract type is the key, so there is at most one contract form row per
                    ' contract type.
                    drnew(STR_DBFIELDNAME_ID) = strContractType
                    drnew(STR_DBFIELDNAME_CONTENT) = strContentDOM

                    ' ... save the contractform row...
                    dt.Rows.Add(drnew)
                Next
                ' Update only sends rows whose state changed. Rows loaded by Fill stay Unchanged,
                ' so only the newly added rows are inserted, through InsertCommand.
                ContractFormsAdapter.Update(dt)
                dt = Nothing

            Catch ex As Exception
                ' Rethrown so the outer handler performs the rollback and reports the failure.
                Throw ex
            End Try


            '======= PROCESS THE FORMS TABLE ======================================================================================

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Forms table...", intUpgradeTotalToReport)

            Try

                ' This process closely follows the contract forms procedure above

                ' Read form details from the DOM
                Dim objFormDOM As New CaltaDor.CaltaDorType
                BuildFormDOMDB05(objFormDOM)

                Dim intCounter As Integer
                Dim ftX As CaltaDor.FormDescriptor
                Dim xmldomX As System.Xml.XmlDocument


                ' Get hold of a table that represents the destination table schema
                Dim dt As New DataTable
                FormsAdapter.SelectCommand.Transaction = cmd.Transaction
                FormsAdapter.InsertCommand.Transaction = cmd.Transaction
                FormsAdapter.Fill(dt)

                Dim pk(0) As DataColumn
                pk(0) = dt.Columns(STR_DBFIELDNAME_ID)
                ' Same uniqueness rule as the contract forms table, keyed on form code. A form
                ' code that is already present or repeated makes Rows.Add throw, and the whole
                ' upgrade rolls back.
                dt.PrimaryKey = pk

                ' Add each form in the DOM to the form table
                For intCounter = 0 To objFormDOM.GetFormCount - 1
                    ' Create a new form DOM and add the current form to it
                    Dim ObjFormDOMX As New CaltaDor.CaltaDorType
                    ' Each form is wrapped in its own DOM so the stored content and the parsed
                    ' descriptor cover only this form.
                    ObjFormDOMX.AddForm(objFormDOM.GetFormAt(intCounter))

                    ' Extract data details from the DOM
                    Dim strFormCode As String = ObjFormDOMX.GetForm.GetFormCode.ToString
                    Dim StrformDOM As String = ObjFormDOMX.getDOMNode.OuterXml.ToString

                    ' Get form title and reference from the form itself
                    xmldomX = New System.Xml.XmlDocument
                    ' The single-form XML is reparsed so that FormDescriptor can read the title
                    ' and reference. It uses the first child of the document element, which is the
                    ' form that was just added.
                    xmldomX.LoadXml(StrformDOM)
                    ftX = New CaltaDor.FormDescriptor(xmldomX.DocumentElement.FirstChild)

                    ' Import form DOM and aspects into the database
                    Dim drnew = dt.NewRow
                    ' Forms are keyed by form code, while contract forms are keyed by contract
                    ' type.
                    drnew(STR_DBFIELDNAME_ID) = strFormCode
                    drnew(STR_DBFIELDNAME_CONTENT) = StrformDOM

                    ' Get contract type and short form code
                    Dim strContractType As String = ""
                    Dim strShortFormCode As String = ""
                    ' Both outputs start as empty strings, so if the helper leaves them unset the
                    ' row stores "" rather than DBNull.
                    GetContractTypeAndShortFormCode(strFormCode, strContractType, strShortFormCode)

                    drnew(STR_DBFIELDNAME_CONTRACTTYPE) = strContractType
                    drnew(STR_DBFIELDNAME_SHORTFORMCODE) = strShortFormCode
                    ' These column names are literals and must match the Forms table schema that
                    ' Fill loaded.
                    drnew("FormTitle") = ftX.GetFormTitle.ToString
                    drnew("FormRef") = ftX.GetFormRef.ToString

                    ' ... save the form row...
                    dt.Rows.Add(drnew)

                Next
                ' As above, only the rows added in the loop reach the database, as inserts.
                FormsAdapter.Update(dt)
                dt = Nothing

            Catch ex As Exception
                Throw ex
            End Try

            ' Clear out all role forms for all roles
            UpgradeRoleForms(cmd, intUpgradeTotalToReport)


            ' Update the database version number stored in the Misc table in the database
            SetDBVersionNumber(New System.Version("2.2.0"), cmd)

            ' ... and commit the transaction
            cmd.Transaction.Commit()
            ' Commit and Close run whether or not the caller supplied cmd. A caller that passes
            ' its own command has its transaction committed and the connection closed here.
            OleDbConnection1.Close()

            ' Success is reported only after the commit has gone through.
            RaiseEvent UpgradeDatabaseStatusReport("Upgrade to 2.2.0 completed successfully.", intUpgradeTotalToReport)

        Catch ex As Exception

            ' Roll back the transaction; we are dropping out due to an error
            cmd.Transaction.Rollback()
            ' The transaction is rolled back before the connection is closed. Closing first would
            ' leave nothing to roll back through cmd.
            OleDbConnection1.Close()

            ' Report that we've failed
            RaiseEvent UpgradeDatabaseStatusReport(STR_DATABASE_UPGRADE_FAILED, -1)

            ' ... and now, as we are the bottom level of this upgrade function,
            ' throw the error back again
            Throw New ProjectStoreException("Failed to upgrade database to 2.2.0.", ex)
        End Try


    End Sub

    ' Upgrades database TVB2005.
    Public Sub UpgradeDatabaseTo2005(ByVal strCurrentDatabaseVersion As String,
                                     Optional ByVal cmd As System.Data.OleDb.OleDbCommand = Nothing,
                                     Optional ByVal dbname As String = "")

        Dim intUpgradeTotalToReport As Integer

        ' Starting from 1.2.0 the upgrade reports a total of 7. Any other starting version reports
        ' 3.
        If strCurrentDatabaseVersion = "1.2.0" Then
            intUpgradeTotalToReport = 7
        Else
            intUpgradeTotalToReport = 3
        End If


        If cmd Is Nothing Then

            Connect(dbname)
            cmd = OleDbConnection1.CreateCommand
            cmd.Transaction = OleDbConnection1.BeginTransaction

        End If

        RaiseEvent UpgradeDatabaseStatusReport(
            "Database upgrade to 1.3.0 started...", intUpgradeTotalToReport)


        Try

            ' === Process the Companies and Contacts Table

            ' First, there is a database inconsistency caused by early versions of CAFContracts which messed
            ' up the company and contact IDs. Fix these before copying tables over to the new database structure
            RepairCompaniesAndContactsTable(cmd)

            ' Migrate the ID field in the Companies and Contacts table to a primary key
            SetPrimaryKeyCompaniesAndContactsTable(cmd)

            '==================================================================================================================

            ' Modify the schema of the FormOfContract Type field in the Forms and Contracts tables
            ModifyFormOfContractTypeField(cmd)

            '==================================================================================================================

            ' PROCESS THE CONTRACT FORMS TABLE

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Contract Forms table...", intUpgradeTotalToReport)

            Try

                ' 1. Build a list of the content for all contract forms in the new format from the DOM
                ' 2. Clear out the contract form table data
                ' 3. Copy in the contract form data in the new format
                '     - This involves deconstructing the DOM into relevant fields and adapting to the new database structure for contract forms

                ' Be a good citizen and restore the original database before we exit

                Dim objContractFormDOM As New CaltaDor.CaltaDorType
                Dim intSourceCounter As Integer
                Dim drnew As DataRow
                Dim strContentDOM As String, strContractType As String

                ' Read contract form details from the DOM
                BuildContractFormDOM2005("", objContractFormDOM)

                ' Get hold of a table that represents the destination table schema
                Dim dt As New DataTable
                ContractFormsAdapter.SelectCommand.Transaction = cmd.Transaction
                ContractFormsAdapter.InsertCommand.Transaction = cmd.Transaction
                ContractFormsAdapter.Fill(dt)

                Dim pk(0) As DataColumn
                pk(0) = dt.Columns(STR_DBFIELDNAME_ID)
                ' A fresh DOM is assigned on every pass, so no form carries over into the next
                ' row.
                Dim objNewContractFormDOM As CaltaDor.CaltaDorType
                dt.PrimaryKey = pk

                ' Add each form in the DOM to the form table
                For intSourceCounter = 0 To objContractFormDOM.GetContractFormCount - 1

                    ' Create a new form DOM and add the current form to it
                    objNewContractFormDOM = New CaltaDor.CaltaDorType
                    objNewContractFormDOM.AddContractForm(objContractFormDOM.GetContractFormAt(intSourceCounter))

                    ' Extract data details from the DOM
                    strContractType = objNewContractFormDOM.GetContractForm.GetFormOfContractType.ToString
                    strContentDOM = objNewContractFormDOM.getDOMNode.OuterXml.ToString

                    ' Import contract form DOM and aspects into the database
                    drnew = dt.NewRow
                    drnew(STR_DBFIELDNAME_ID) = strContractType
                    drnew(STR_DBFIELDNAME_CONTENT) = strContentDOM

                    ' ... save the contractform row...
                    dt.Rows.Add(drnew)

                Next
                ContractFormsAdapter.Update(dt)
                dt = Nothing

            Catch ex As Exception
                Throw ex
            End Try

            '==================================================================================================================

            ' PROCESS THE FORMS TABLE

            RaiseEvent UpgradeDatabaseStatusReport("Upgrading Forms table...", intUpgradeTotalToReport)

            Try

                ' This process closely follows the contract forms procedure above

                ' Read form details from the DOM
                Dim objFormDOM As New CaltaDor.CaltaDorType
                BuildFormDOM2005(objFormDOM)

                Dim intCounter As Integer
                Dim ft As CaltaDor.FormDescriptor
                Dim xmldom As Xml.XmlDocument

                ' Get hold of a table that represents the destination table schema
                Dim dt As New DataTable
                FormsAdapter.SelectCommand.Transaction = cmd.Transaction
                FormsAdapter.InsertCommand.Transaction = cmd.Transaction
                FormsAdapter.Fill(dt)

                Dim pk(0) As DataColumn
                pk(0) = dt.Columns(STR_DBFIELDNAME_ID)
                dt.PrimaryKey = pk

                ' Add each form in the DOM to the form table
                For intCounter = 0 To objFormDOM.GetFormCount - 1

                    ' Create a new form DOM and add the current form to it
                    Dim ObjNewFormDOM As New CaltaDor.CaltaDorType
                    ObjNewFormDOM.AddForm(objFormDOM.GetFormAt(intCounter))

                    ' Extract data details from the DOM
                    Dim strFormCode As String = ObjNewFormDOM.GetForm.GetFormCode.ToString
                    Dim StrformDOM As String = ObjNewFormDOM.getDOMNode.OuterXml.ToString

                    ' Get form title and reference from the form itself
                    xmldom = New System.Xml.XmlDocument
                    xmldom.LoadXml(StrformDOM)
                    ft = New CaltaDor.FormDescriptor(xmldom.DocumentElement.FirstChild)

                    ' Import form DOM and aspects into the database
                    Dim drnew As DataRow
                    drnew = dt.NewRow
                    drnew(STR_DBFIELDNAME_ID) = strFormCode
                    drnew(STR_DBFIELDNAME_CONTENT) = StrformDOM

                    ' Get contract type and short form code
                    Dim strContractType As String = ""
                    Dim strShortFormCode As String = ""
                    GetContractTypeAndShortFormCode(strFormCode, strContractType, strShortFormCode)

                    drnew(STR_DBFIELDNAME_CONTRACTTYPE) = strContractType
                    drnew(STR_DBFIELDNAME_SHORTFORMCODE) = strShortFormCode
                    drnew("FormTitle") = ft.GetFormTitle.ToString
                    drnew("FormRef") = ft.GetFormRef.ToString

                    ' ... save the form row...
                    dt.Rows.Add(drnew)

                Next
                FormsAdapter.Update(dt)
                dt = Nothing

            Catch ex As Exception
                Throw ex
            End Try

            '==================================================================================================================

            ' Upgrade the database further, to 2.0.7
            ' (this deals with any later database upgrades)
            UpgradeDatabaseTo2007(strCurrentDatabaseVersion, cmd, "")

            ' This method never calls Commit itself. The shared cmd and its open transaction were
            ' handed to UpgradeDatabaseTo2007 above, so the connection is closed here only after
            ' that call returns without throwing.
            OleDbConnection1.Close()

        Catch ex As Exception

            ' Roll back the transaction; we are dropping out due to an error
            If cmd.Transaction IsNot Nothing AndAlso cmd.Transaction.Connection IsNot Nothing Then cmd.Transaction.Rollback()
            ' Rollback covers every step that ran on cmd, including work done inside
            ' UpgradeDatabaseTo2007.
            OleDbConnection1.Close()

            ' Report that we've failed
            RaiseEvent UpgradeDatabaseStatusReport(STR_DATABASE_UPGRADE_FAILED, -1)

            ' ... and now, as we are the bottom level of this upgrade function,
            ' throw the error back again
            Throw New ProjectStoreException("Failed to upgrade database to 1.3.0.", ex)
        End Try


    End Sub

End Class
