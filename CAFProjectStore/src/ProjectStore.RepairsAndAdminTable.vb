' Removes duplicated rows from the Companies_and_Contacts, Companies_and_Roles and
' Projects_and_Forms link tables, and reads and writes settings in the Admin table, besides
' backing up the database file and purging a fixed set of demo jobs and companies. Each repair
' routine first copies the duplicated key pairs into a DataTable and closes the reader, so the
' same OleDbCommand can be reused. For each pair it then deletes the owner's link rows, loads the
' owner's XML content through a shared adapter, prunes the duplicated nodes, saves the content and
' rebuilds the link rows from the cleaned XML. The shared adapters' commands are given
' cmd.Transaction, so their reads and writes join whatever transaction the caller put on cmd. The
' Admin helpers all address the row whose ID is "1" through OleDbConnection1 directly.
Option Explicit On

Imports System.Data.OleDb
Imports System.IO
Imports System.Xml
Imports System.ComponentModel
Imports CaltaDor
Imports CaltaDor.CustomExtensionMethods
Imports CAFgenConsts

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "


#End Region

#Region "Data Access"

#Region "Database 'fixing' routines"

    ' Fixes duplicated rows in the companies_and_contacts table of the database 
    ' NB this was a short term fix thought up about a year after rel 1 of CAFcontract. 
    Private Sub RepairCompaniesAndContactsTable(ByVal cmd As OleDbCommand)
        ' The result is built in four stages: find the duplicated (CompanyID, ContactName) pairs,
        ' clear the company's link rows, dedupe the Contact nodes in the company XML, then
        ' re-insert one link row per remaining contact.
        Dim strCommand As String
        Dim reader As OleDbDataReader
        Dim i As Integer
        Dim strCompanyID As String
        Dim strContactName As String

        Dim compnsRepairData As New DataTable

        ' GROUP BY with HAVING Count(*)>1 yields one row per duplicated pair, however many copies
        ' exist, so three identical rows produce a single repair pass.
        strCommand = "SELECT CompanyID, ContactName FROM Companies_and_Contacts GROUP BY companyid, ContactName HAVING Count(*)>1"
        cmd.CommandText = strCommand
        reader = cmd.ExecuteReader

        Dim strCompanyXML As String
        Dim contact As ContactType
        Dim duplicatedcompanysData As New DataTable
        duplicatedcompanysData.Columns.Add(STR_DBFIELDNAME_COMPANYID)
        duplicatedcompanysData.Columns.Add(STR_DBFIELDNAME_CONTACTNAME)
        ' The pairs are buffered and the reader is closed in Finally because the command is reused
        ' for DELETE and adapter work below, which ADO.NET will not run while a data reader is
        ' open on the connection.
        With reader
            Try
                While .Read()
                    Dim rowData As DataRow = duplicatedcompanysData.NewRow
                    rowData(STR_DBFIELDNAME_COMPANYID) = .GetString(0)
                    rowData(STR_DBFIELDNAME_CONTACTNAME) = .GetString(1)
                    duplicatedcompanysData.Rows.Add(rowData)
                End While
            Finally
                .Close()
            End Try
        End With

        For i = 0 To duplicatedcompanysData.Rows.Count - 1
            strCompanyID = CStr(duplicatedcompanysData.Rows(i)(STR_DBFIELDNAME_COMPANYID))
            strContactName = CStr(duplicatedcompanysData.Rows(i)(STR_DBFIELDNAME_CONTACTNAME))

            'Delete all rows from Companies_and_Contacts associated with the companyid
            strCommand = "DELETE FROM Companies_and_Contacts where CompanyID = ?"
            cmd.CommandText = strCommand
            cmd.Parameters.AddWithValue("@CompanyID", strCompanyID)
            cmd.ExecuteNonQuery()
            ' Parameters are cleared so the next statement issued through cmd does not inherit
            ' this positional parameter.
            cmd.Parameters.Clear()

            ' Get Company 
            With CompanyAdapter
                ' All four adapter commands join cmd's transaction so that the Fill and the Update
                ' below run inside it.
                .SelectCommand.Transaction = cmd.Transaction
                .UpdateCommand.Transaction = cmd.Transaction
                .InsertCommand.Transaction = cmd.Transaction
                .DeleteCommand.Transaction = cmd.Transaction
                .SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strCompanyID
                ' compnsRepairData is created once, outside the loop, so each Fill appends; on
                ' pass 0 the company lands in row 0, on pass 1 in row 1, which is why Rows(i) is
                ' read below. This matches only while each Fill adds exactly one row.
                .Fill(compnsRepairData)
            End With

            With compnsRepairData
                strCompanyXML = CStr(.Rows(i)(STR_DBFIELDNAME_CONTENT))

                Dim foundOnce As Boolean
                Dim contactNode As XmlNode
                Dim xmlDoc As New XmlDocument
                xmlDoc.LoadXml(strCompanyXML)
                ' The contact wraps the first child of the document element; the content saved
                ' later is the OuterXml of the document owning this node, so removals made through
                ' getDOMNode() are what gets stored.
                contact = New ContactType(xmlDoc.DocumentElement.FirstChild)

                ' The intent here is to keep one Contact but delete all the associated (and duplicated) companys_and_Contacts 
                ' even where this contact is in another contact in Companies_and_Contacts.
                ' This should have the resulting effect of removed the multiple contacts in Companies_and_contacts 
                foundOnce = False
                For Each contactNode In contact.getDOMNode().SelectNodes("Contact")
                    If strContactName = GetXMLChildNodeValue(contactNode, STR_DBFIELDNAME_CONTACTNAME) Then
                        If Not foundOnce And Not Trim(strContactName) = "" Then
                            foundOnce = True
                        Else
                            contactNode.ParentNode.RemoveChild(contactNode)
                        End If
                    ElseIf strContactName = "" Then
                        contactNode.ParentNode.RemoveChild(contactNode)
                    End If
                Next
                .Rows(i)(STR_DBFIELDNAME_CONTENT) = contact.getDOMNode().OwnerDocument.OuterXml.ToString
            End With
            ' Update writes only modified rows; rows saved on earlier passes were accepted by
            ' their own Update and stay Unchanged, so only row i is sent.
            CompanyAdapter.Update(compnsRepairData)

            'recreate single copies of contacts in Companies_and_Contacts

            strCommand = "SELECT * FROM [Companies_and_Contacts]"
            cmd.CommandText = strCommand
            ' The link-table adapter temporarily uses cmd as its select command so the SELECT *
            ' runs in cmd's transaction; the filled rows serve only to give the table its schema.
            ' They are Unchanged and are not re-sent by Update.
            CompanyContactsAdapter.SelectCommand = cmd
            Dim CompanyRepairData As New DataTable
            With CompanyContactsAdapter
                .Fill(CompanyRepairData)
            End With
            ' insert into specific table 
            Dim index As Integer
            ' One link row is added per contact left in the XML, keyed by the contact's global ID
            ' rather than strCompanyID.
            For index = 0 To contact.GetContactCount - 1
                Dim row As DataRow = CompanyRepairData.NewRow
                Try
                    row(STR_DBFIELDNAME_COMPANYID) = contact.GetGlobalID.ToString()
                    row(STR_DBFIELDNAME_CONTACTNAME) = contact.GetContactAt(index).GetContactName.ToString
                    CompanyRepairData.Rows.Add(row)
                Catch exOleDb As OleDbException
                    If exOleDb.ErrorCode = -2147217865 Then
                        ' intended consequence of null data in database
                    Else
                        ' Any other OleDbException is wrapped in ProjectStoreException, with the
                        ' original kept as the inner exception.
                        Throw New ProjectStoreException("Could not repair company contacts data", exOleDb)
                    End If
                End Try

            Next
            CompanyContactsAdapter.InsertCommand.Transaction = cmd.Transaction
            ' Only the rows added in the loop above are Added, so Update issues inserts for them
            ' alone.
            CompanyContactsAdapter.Update(CompanyRepairData)
        Next
        ' The adapter's own select command is put back only after the loop completes; an exception
        ' leaves cmd installed as the select command.
        CompanyContactsAdapter.SelectCommand = OleDbSelectCommand6
    End Sub

    ' Fixes duplicated roles stuck in the companies_and_roles table of the database 
    ' NB this was a short term fix thought up about a year after rel 1 of CAFcontract. 
    Private Sub RepairCompaniesAndRolesTable(ByVal cmd As OleDbCommand)
        ' Mirrors RepairCompaniesAndContactsTable for (CompanyID, CompanyRole) pairs. Role nodes
        ' are matched on their inner text, and the links are rebuilt through
        ' RolesForCompanysAdapter.
        Dim strCommand As String
        Dim reader As OleDbDataReader
        Dim i As Integer
        Dim strCompanyID As String
        Dim strCompanyRole As String

        Dim compnsRepairData As New DataTable

        ' One row per role pair that occurs more than once for a company.
        strCommand = "SELECT CompanyID, CompanyRole FROM  Companies_and_Roles GROUP BY companyid, companyrole HAVING Count(*)>1"
        cmd.CommandText = strCommand
        reader = cmd.ExecuteReader

        Dim strCompanyXML As String
        Dim contact As ContactType
        Dim duplicatedcompanysData As New DataTable
        duplicatedcompanysData.Columns.Add(STR_DBFIELDNAME_COMPANYID)
        duplicatedcompanysData.Columns.Add(STR_DBFIELDNAME_COMPANYROLE)
        With reader
            Try
                While .Read()
                    Dim rowData As DataRow = duplicatedcompanysData.NewRow
                    rowData(STR_DBFIELDNAME_COMPANYID) = .GetString(0)
                    rowData(STR_DBFIELDNAME_COMPANYROLE) = .GetString(1)
                    duplicatedcompanysData.Rows.Add(rowData)
                End While
            Finally
                .Close()
            End Try
        End With

        For i = 0 To duplicatedcompanysData.Rows.Count - 1
            strCompanyID = CStr(duplicatedcompanysData.Rows(i)(STR_DBFIELDNAME_COMPANYID))
            strCompanyRole = CStr(duplicatedcompanysData.Rows(i)(STR_DBFIELDNAME_COMPANYROLE))

            'Delete all rows from Companies_and_Roles associated with the companyid
            strCommand = "DELETE FROM Companies_and_Roles where CompanyID = ?"
            cmd.CommandText = strCommand
            ' All role links of the company are deleted here and re-inserted from the cleaned XML
            ' further down.
            cmd.Parameters.AddWithValue("@CompanyID", strCompanyID)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' Get Company 
            With CompanyAdapter
                .SelectCommand.Transaction = cmd.Transaction
                .UpdateCommand.Transaction = cmd.Transaction
                .InsertCommand.Transaction = cmd.Transaction
                .DeleteCommand.Transaction = cmd.Transaction
                .SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strCompanyID
                ' As in the contacts repair, Fill appends to a table that outlives the loop, so
                ' pass i reads the row at index i.
                .Fill(compnsRepairData)
            End With

            With compnsRepairData
                strCompanyXML = CStr(.Rows(i)(STR_DBFIELDNAME_CONTENT))
                Dim foundOnce As Boolean
                Dim roleNode As XmlNode
                Dim xmlDoc As New XmlDocument
                xmlDoc.LoadXml(strCompanyXML)
                contact = New ContactType(xmlDoc.DocumentElement.FirstChild)

                foundOnce = False
                ' Nodes named after the role field are compared by InnerText. With a non-blank
                ' role, the first match is kept and later matches are removed. With an empty role,
                ' every role node is removed, whatever its text.
                For Each roleNode In contact.getDOMNode().SelectNodes(STR_DBFIELDNAME_COMPANYROLE)
                    If strCompanyRole = roleNode.InnerText.ToString() Then
                        If Not foundOnce And Not Trim(strCompanyRole) = "" Then
                            foundOnce = True
                        Else
                            roleNode.ParentNode.RemoveChild(roleNode)
                        End If
                    ElseIf strCompanyRole = "" Then
                        roleNode.ParentNode.RemoveChild(roleNode)
                    End If
                Next
                .Rows(i)(STR_DBFIELDNAME_CONTENT) = contact.getDOMNode().OwnerDocument.OuterXml.ToString
            End With
            CompanyAdapter.Update(compnsRepairData)

            'recreate single copies of roles in Companies_and_Roles
            Dim CompanyRepairData As New DataTable
            ' Unlike the contacts repair, this adapter keeps its own select command; it is only
            ' joined to the transaction before Fill loads the table's schema and existing rows.
            With RolesForCompanysAdapter
                .SelectCommand.Transaction = cmd.Transaction
                .InsertCommand.Transaction = cmd.Transaction
                .Fill(CompanyRepairData)
            End With
            ' insert into specific table 
            Dim index As Integer
            ' One Companies_and_Roles row per role remaining in the company XML; Update then
            ' inserts only these Added rows.
            For index = 0 To contact.GetCompanyRoleCount - 1
                Dim row As DataRow = CompanyRepairData.NewRow
                Try
                    row(STR_DBFIELDNAME_COMPANYID) = contact.GetGlobalID.ToString()
                    row(STR_DBFIELDNAME_COMPANYROLE) = contact.GetCompanyRoleAt(index).ToString
                    CompanyRepairData.Rows.Add(row)
                Catch exOleDb As OleDbException
                    If exOleDb.ErrorCode = -2147217865 Then
                        ' intended consequence of null data in database
                    Else
                        Throw New ProjectStoreException("Could not repair company roles data", exOleDb)
                    End If
                End Try
            Next
            RolesForCompanysAdapter.Update(CompanyRepairData)
        Next
    End Sub

    ' Fixes duplicated rows in the Projects_and_Forms table of the database 
    ' NB this was a short term fix thought up about a year after rel 1 of CAFcontract. 
    Private Sub RepairProjectsAndFormsTable(ByVal cmd As OleDbCommand)
        ' Removes duplicated (ProjectID, FormRef) pairs. The draft or issued status of the pair
        ' decides which form list in the project XML is pruned, and then every link row of the
        ' project is rebuilt from both lists.
        Dim strCommand As String
        Dim strProjectID As String
        Dim strFormRef As String
        Dim strContractXML As String
        Dim reader As OleDbDataReader
        Dim i As Integer
        Dim bIsDraftForm As Boolean

        Dim compnsRepairData As New DataTable

        strCommand = "SELECT ProjectID, FormRef FROM projects_and_forms GROUP BY projectid,formref HAVING Count(*)>1"
        cmd.CommandText = strCommand
        reader = cmd.ExecuteReader

        Dim duplicatedProjectsData As New DataTable
        duplicatedProjectsData.Columns.Add(STR_DBFIELDNAME_PROJECTID)
        duplicatedProjectsData.Columns.Add("FormRef")
        With reader
            Try
                While .Read()
                    Dim rowData As DataRow = duplicatedProjectsData.NewRow
                    rowData(STR_DBFIELDNAME_PROJECTID) = .GetString(0)
                    rowData("FormRef") = .GetString(1)
                    duplicatedProjectsData.Rows.Add(rowData)
                End While
            Finally
                .Close()
            End Try
        End With

        Dim formnode As XmlNode
        Dim formCode As String = ""
        For i = 0 To duplicatedProjectsData.Rows.Count - 1
            strProjectID = CStr(duplicatedProjectsData.Rows(i)(STR_DBFIELDNAME_PROJECTID))
            strFormRef = CStr(duplicatedProjectsData.Rows(i)("FormRef"))

            ' Reads the status of the duplicated pair; ExecuteScalar returns the first row's
            ' value, so if the copies disagree, whichever row the database returns first decides
            ' between the draft and issued lists.
            strCommand = "SELECT [" & STR_DBFIELDNAME_FORMSTATUS & "] FROM Projects_and_Forms where ProjectID = ? AND FormRef = ?"
            cmd.CommandText = strCommand
            cmd.Parameters.AddWithValue("@ProjectID", strProjectID)
            cmd.Parameters.AddWithValue("@FormRef", strFormRef)
            bIsDraftForm = (CStr(cmd.ExecuteScalar()) = STR_DRAFT)
            cmd.Parameters.Clear()

            'Delete all rows from Projects_and_Forms associated with the projectid
            strCommand = "DELETE FROM Projects_and_Forms where ProjectID = ?"
            cmd.CommandText = strCommand
            cmd.Parameters.AddWithValue("@ProjectID", strProjectID)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' Get project with same projectID
            With ProjectAdapter
                .SelectCommand.Transaction = cmd.Transaction
                .UpdateCommand.Transaction = cmd.Transaction
                .InsertCommand.Transaction = cmd.Transaction
                .DeleteCommand.Transaction = cmd.Transaction
                .SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strProjectID
                ' As in the other repairs, Fill accumulates rows across passes and Rows(i) selects
                ' the project loaded on this pass.
                .Fill(compnsRepairData)
            End With
            Dim projType As ProjectType
            With compnsRepairData
                strContractXML = CStr(.Rows(i)(STR_DBFIELDNAME_CONTENT))

                Dim xmlDoc As New XmlDocument
                xmlDoc.LoadXml(strContractXML)
                projType = New ProjectType(xmlDoc.DocumentElement.FirstChild)

                'delete copies of forms in the project
                Dim bDeleted As Boolean = False
                If bIsDraftForm Then
                    ' The child nodes are copied into a list first so that RemoveChild does not
                    ' alter the live ChildNodes collection being enumerated.
                    Dim draftNodes As New List(Of XmlNode)
                    For Each formnode In projType.GetContract().GetDraftForms().getDOMNode().ChildNodes
                        draftNodes.Add(formnode)
                    Next
                    For Each formnode In draftNodes
                        SetFormDetails(formnode, formCode, Nothing, Nothing, Nothing, Nothing, False)
                        ' The first form whose code equals strFormRef is kept and each later one
                        ' is removed; for example, three copies of the same form leave one.
                        If formCode = strFormRef Then
                            If Not bDeleted Then
                                bDeleted = True
                            Else
                                projType.GetContract().GetDraftForms().getDOMNode().RemoveChild(formnode)
                            End If
                        End If
                    Next
                Else
                    Dim issuedNodes As New List(Of XmlNode)
                    For Each formnode In projType.GetContract().GetIssuedForms().getDOMNode().ChildNodes
                        issuedNodes.Add(formnode)
                    Next
                    For Each formnode In issuedNodes
                        SetFormDetails(formnode, formCode, Nothing, Nothing, Nothing, Nothing, False)
                        If formCode = strFormRef Then
                            If Not bDeleted Then
                                bDeleted = True
                            Else
                                projType.GetContract().GetIssuedForms().getDOMNode().RemoveChild(formnode)
                            End If
                        End If
                    Next
                End If
                ' The whole project document, not just the contract, is serialised back into the
                ' content column.
                .Rows(i)(STR_DBFIELDNAME_CONTENT) = projType.getDOMNode().OwnerDocument.OuterXml.ToString
            End With
            ProjectAdapter.Update(compnsRepairData)

            'recreate single instance of asscoiatoins in projects_and_forms
            Dim projectAndFormRepairData As New DataTable
            ' Fill is used here to give the table the Projects_and_Forms columns; the fetched rows
            ' stay Unchanged, so the Update below inserts only the new rows.
            With ProjectsAndFormsAdapter
                .SelectCommand.Transaction = cmd.Transaction
                .InsertCommand.Transaction = cmd.Transaction
                .Fill(projectAndFormRepairData)
            End With
            ' insert into specific table 
            Dim xmlForm As Xml.XmlNode
            Dim strFORMCODE = ""
            Dim strFormTitle = ""
            Dim strformno = ""
            Dim strdateCreated = ""
            ' Each draft form and then each issued form becomes one link row, with the status
            ' column recording which list it came from. strFormRef is reused as an output here and
            ' is reassigned at the top of the next pass.
            If projType.GetContract().HasDraftForms Then
                For Each xmlForm In projType.GetContract().GetDraftForms().getDOMNode().ChildNodes
                    Dim row As DataRow = projectAndFormRepairData.NewRow
                    row(STR_DBFIELDNAME_PROJECTID) = strProjectID
                    row(STR_DBFIELDNAME_FORMSTATUS) = STR_DRAFT
                    SetFormDetails(xmlForm, strFormRef, strFORMCODE, strFormTitle, strformno, strdateCreated, False)
                    row("FormRef") = strFormRef
                    row(STR_NODE_FORM_CODE) = strFORMCODE
                    row("FormTitle") = strFormTitle
                    row(STR_DBFIELDNAME_FORMNO) = strformno
                    row("DateCreated") = strdateCreated
                    projectAndFormRepairData.Rows.Add(row)
                Next
            End If
            If projType.GetContract().HasIssuedForms Then
                For Each xmlForm In projType.GetContract().GetIssuedForms().getDOMNode().ChildNodes
                    Dim row As DataRow = projectAndFormRepairData.NewRow
                    row(STR_DBFIELDNAME_PROJECTID) = strProjectID
                    row(STR_DBFIELDNAME_FORMSTATUS) = STR_ISSUED
                    SetFormDetails(xmlForm, strFormRef, strFORMCODE, strFormTitle, strformno, strdateCreated, False)
                    row("FormRef") = strFormRef
                    row(STR_NODE_FORM_CODE) = strFORMCODE
                    row("FormTitle") = strFormTitle
                    row(STR_DBFIELDNAME_FORMNO) = strformno
                    row("DateCreated") = strdateCreated
                    projectAndFormRepairData.Rows.Add(row)
                Next
            End If

            ProjectsAndFormsAdapter.Update(projectAndFormRepairData)

            projType = Nothing
            projectAndFormRepairData = Nothing
        Next

        ' Runs once after all pairs are handled, even when no duplicates were found.
        SetPrimaryKeyProjectsAndFormsTable(cmd)
    End Sub
#End Region 'Database 'fixing' routines

    Public Sub BackupDatabase(ByVal dbname As String)
        ' The backup sits beside the database with ".BAK" appended, for example jobs.mdb becomes
        ' jobs.mdb.BAK, and any earlier backup is overwritten.
        Dim backupDB As String = dbname & ".BAK"
        Try
            ' Each status report carries an increment of 8, once before and once after the copy.
            RaiseEvent UpgradeDatabaseStatusReport(String.Format("Backing up database - preparing to upgrade database to {0}...", STR_VERSION_NUMBER), 8)

            File.Copy(dbname, backupDB, True)

            RaiseEvent UpgradeDatabaseStatusReport("Backing up complete...", 8)
        Catch e As Exception
            ' Any failure, including a missing source file, surfaces as ProjectStoreException with
            ' the original exception inside.
            Throw New ProjectStoreException("Could not back up Contract Administrator database - " & dbname, e)
        End Try
    End Sub

    Private Sub GetContractTypeAndShortFormCode(ByVal strID As String, ByRef strContractType As String, ByRef strShortFormCode As String)
        ' Splits the trimmed id on single spaces. "ABC DEF 12" gives type "ABC DEF" and code "12";
        ' "ABC 12" gives "ABC" and "12". An id with one word makes bits(1) out of range, and four
        ' or more words use only the first two.
        Dim bits() As String = Split(Trim(strID), " ")
        If UBound(bits) = 2 Then
            strContractType = bits(0) & " " & bits(1)
            strShortFormCode = bits(2)
        Else
            strContractType = bits(0)
            strShortFormCode = bits(1)
        End If
    End Sub

    ''' <summary>
    ''' Scans every company row for one whose company-name column equals the argument, loads that
    ''' company's XML content through CompanyAdapter and returns it wrapped as a ContactType. The
    ''' first match wins, and Nothing is returned when no row matches.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function DoesCompanyExistInGlobal(ByVal strOldCAFgenID As String) As CaltaDor.ContactType
        Dim companys_Table As New DataTable
        Me.CompanysAdapter.Fill(companys_Table)

        For Each currentrowData As DataRow In companys_Table.Rows
            If currentrowData(STR_DBFIELDNAME_COMPANYNAME) = strOldCAFgenID Then
                Dim companydetails_Table As New DataTable()
                Dim strCompanyID As String = CStr(currentrowData(STR_DBFIELDNAME_ID))
                CompanyAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strCompanyID
                CompanyAdapter.Fill(companydetails_Table)

                ' Assumes the detail query returned at least one row; Rows(0) throws if the
                ' company ID found above has no content row.
                Dim strCompanyXML As String = CStr(companydetails_Table.Rows(0)(STR_DBFIELDNAME_CONTENT))
                Dim xmlDoc As New XmlDocument

                xmlDoc.LoadXml(strCompanyXML)
                Dim contact As New CaltaDor.ContactType(xmlDoc.DocumentElement.FirstChild)
                Return contact
            End If
        Next
        Return Nothing
    End Function

#Region "Set/Get Values for Admin Table"

    ''' <summary>
    ''' Runs the given SQL text as-is on OleDbConnection1, which must already be open, and returns
    ''' the first column of the first row converted with CStr.
    ''' </summary>
    Public Function ExecuteScalar(ByVal command As String) As String
        Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand()
        cmd.CommandText = command

        Return CStr(cmd.ExecuteScalar())
    End Function

    Public Function GetCustom(ByVal command As String) As DataTable
        Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand()
        cmd.CommandText = command
        ' The adapter is built from the same SQL text and Fill opens and closes the connection
        ' itself if needed; the cmd created above is not used.
        Dim adptr As New System.Data.OleDb.OleDbDataAdapter(command, Me.OleDbConnection1)
        Dim tblToReturn As New DataTable()
        adptr.Fill(tblToReturn)
        Return tblToReturn
    End Function

    ''' <summary>
    ''' Returns the Admin currency, falling back to "gbp". An empty or null value (DBNull.ToString
    ''' gives "") stores "gbp" on a best-effort basis. A missing Admin row makes ToString throw, and
    ''' the Catch then writes "gbp" without a guard, so a write failure there escapes to the caller.
    ''' </summary>
    Public Function GetDefaultCurrency() As String
        Dim strCurrency As String = String.Empty
        Try
            Dim sqlCmd As String = "SELECT [Currency] FROM [Admin] WHERE ID = " & Chr(34) & CStr(1) & Chr(34)
            Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand()
            cmd.CommandText = sqlCmd

            strCurrency = cmd.ExecuteScalar().ToString

            If strCurrency = "" Then
                strCurrency = "gbp"
                Try
                    SetDefaultCurrency(strCurrency)
                Catch
                    Return strCurrency
                End Try
            End If

            Return strCurrency
        Catch ex As Exception
            If strCurrency = "" Then
                strCurrency = "gbp"
            End If
            SetDefaultCurrency(strCurrency)
            Return strCurrency
        End Try
    End Function

    Public Sub SetDefaultCurrency(ByVal Currency As String)
        Try
            ' ExecuteNonQuery's affected-row count is ignored, so with no Admin row of ID "1" the
            ' update silently changes nothing.
            Dim sqlCmd As String = "UPDATE [Admin] SET [Currency] = ? WHERE ID = " & Chr(34) & CStr(1) & Chr(34)
            Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand()
            cmd.CommandText = sqlCmd
            cmd.Parameters.AddWithValue("@Currency", If(Currency, String.Empty))

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Only the message text of the original exception is kept, appended with no separator,
            ' and no inner exception is attached.
            Throw New ProjectStoreException("Unable to set Currency" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A null Output Directory is replaced by a path from GetUniqueOutputPath(""), which is saved
    ''' if possible and returned even if saving fails. A missing Admin row makes val Nothing, so
    ''' val.ToString throws and the error is wrapped.
    ''' </summary>
    Public Function GetDefaultOutputDirectory() As String
        Try
            Dim sqlCmd As String = "SELECT [Output Directory] FROM [Admin] WHERE ID = " & Chr(34) & CStr(1) & Chr(34)
            Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand()
            cmd.CommandText = sqlCmd

            Dim val As Object = cmd.ExecuteScalar()
            If Not IsDBNull(val) Then
                Return val.ToString()
            Else
                Dim strDefaultDirectory As String = GetUniqueOutputPath("")
                Try
                    SetDefaultOutputDirectory(strDefaultDirectory)
                Catch
                    Return strDefaultDirectory
                End Try
                Return strDefaultDirectory
            End If
        Catch ex As Exception
            Throw New ProjectStoreException("Unable to get output directory" + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns "" only when the project's OutputDirectory column is null; an unknown project ID
    ''' makes ExecuteScalar return Nothing, whose ToString throws and is reported as
    ''' ProjectStoreException.
    ''' </summary>
    Public Function GetProjectOutputDirectory(ByVal strProjectID As String) As String
        Dim strReturn As String = ""
        Try
            Dim sqlCmd As String = "SELECT [OutputDirectory] FROM [Projects] WHERE ID = ?"
            Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand()
            cmd.CommandText = sqlCmd
            cmd.Parameters.AddWithValue("@ID", If(strProjectID, String.Empty))
            Dim val As Object = cmd.ExecuteScalar()
            If Not IsDBNull(val) Then
                strReturn = val.ToString()
            End If
        Catch ex As Exception
            Throw New ProjectStoreException("Unable to get output directory" + ex.Message)
        End Try
        Return strReturn
    End Function

    Public Sub SetDefaultOutputDirectory(ByVal OutputDirectory As String)
        Try
            Dim sqlCmd As String = "UPDATE [Admin] SET [Output Directory] = ? WHERE ID = " & Chr(34) & CStr(1) & Chr(34)
            Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand()
            cmd.CommandText = sqlCmd
            cmd.Parameters.AddWithValue("@OutputDirectory", If(OutputDirectory, String.Empty))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw New ProjectStoreException("Unable to set Output Directory" + ex.Message)
        End Try
    End Sub

    Public Function GetPaymentSerialNumber() As String
        Dim i As Integer
        Dim serialNumber As String = GetSerialNumber()
        Dim strPrefix As String = GetSerialNumPrefix()

        ' Left-pads the serial number with zeros to five characters: "42" runs the loop three
        ' times and gives "00042". Numbers of five or more characters are left as they are.
        For i = 1 To 5 - serialNumber.Length
            serialNumber = "0" & serialNumber
        Next

        ' Example result: the prefix, a slash, then "00042".
        Return strPrefix & "/" & serialNumber
    End Function

#End Region 'Set/Get Values for Admin Table

    Private Sub RemoveDemoJobs(ByVal cmd As OleDbCommand)

        ' These are the GUIDs for the Demo jobs
        Dim demoJobIds As New List(Of String) From {
                "357e5287-a20f-4c54-9dd4-78132e065df2",
                "47750fe9-3ced-4cc8-b119-17810025e5ea",
                "b4f21d55-0dab-4a83-8d44-d6379e1c397d",
                "defcfd6f-87cb-4e76-aeb6-22595e78a992",
                "fd51f527-e29a-4a51-b98d-975258b84e8b",
                "fde6d5b6-63ca-4a65-b139-a29a1453b836"
            }

        ' For each fixed job ID, link rows are removed first, whatever the project's type, and
        ' then the project row, but only where ProjectType = 2.
        For Each jobId As String In demoJobIds
            cmd.CommandText = "DELETE FROM [Projects_and_forms] WHERE ( ProjectID = '" & jobId & "')"
            cmd.ExecuteNonQuery()

            'Remove the project record
            cmd.CommandText = "DELETE FROM [Projects] WHERE ProjectType = 2 AND (ID = '" & jobId & "') "
            cmd.ExecuteNonQuery()
        Next

        Dim demoCompanyIds As New List(Of String) From {
                "d6687cb4-245b-4ed2-a0dd-9d3f3deb522e",
                "044a53b6-f2bf-43c8-b4af-95a5ac882386",
                "6a98fbc6-346f-4d19-87e5-6eaec82b0bea",
                "ffc15251-56b6-4015-aaa5-7f649d6a653b",
                "ba4de43a-fde9-482e-8a31-8c39bb6702ac",
                "d3945a1a-f515-4c51-9538-d22d8c1509c2",
                "d537fcb2-3638-4efd-9268-69871a9004c9",
                "e0a3a594-fe81-4b56-b8bd-89fb8d083f46",
                "8f4d9881-e652-4453-875e-43c53940c20b",
                "4b5cc6b8-6e0e-4f82-a75c-f5859170bc47",
                "fa4c9cf2-59f9-42eb-8bd9-5ab7d0c8a7cf",
                "3f09db7a-5f26-402b-8b5f-13afd2be2fad",
                "f756c541-858c-41c2-be5e-7c9a47cf855d",
                "d3067872-2094-41b5-b5d5-693c54d30ab1",
                "b1059cec-2702-4d9b-af44-bd306b118cb5",
                "26ea6418-ea7c-4610-99f8-6def37a737ca",
                "d95e0ff9-d7e1-4dcf-a597-1075e82eb8b8",
                "6909dcd7-9165-4125-aa98-599af0a8e3ab",
                "d5243a6d-57f0-4acc-98c0-1a1f07545de3"
            }

        ' Each company's contact and role links are deleted before the company row, so no link
        ' rows are left pointing at a removed company.
        For Each companyId As String In demoCompanyIds

            ' Remove the Company from contacts
            cmd.CommandText = "DELETE FROM [Companies_and_Contacts] WHERE ( CompanyID = '" & companyId & "')"
            cmd.ExecuteNonQuery()

            ' Remove the Company from roles
            cmd.CommandText = "DELETE FROM [Companies_and_Roles] WHERE ( CompanyID = '" & companyId & "')"
            cmd.ExecuteNonQuery()

            'remove the company record
            cmd.CommandText = "DELETE FROM [Companies] WHERE ( ID = '" & companyId & "')"
            cmd.ExecuteNonQuery()
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Signature of a handler that receives a company's ID together with its ContactType.
    ''' </summary>
    Public Delegate Sub CompanyDetailsChangedEventHandler(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType)

    ''' <summary>
    ''' Values are implicitly numbered from 0 in declaration order: Normal 0, Archive 1, Demo 2.
    ''' </summary>
    Public Enum JobType
        Normal
        Archive
        Demo
    End Enum

    ''' <summary>
    ''' Outcomes of opening the project database, also numbered from 0 in declaration order.
    ''' </summary>
    Public Enum ProjectStoreState
        DatabaseUpToDate
        DatabaseAlreadyOpen
        ExclusivelyLockFailed
        DatabaseOpenByOtherUser
        DatabaseUpgradeRequired
        DatabaseInvalid
        DatabaseFileDoesNotExist
        SoftwareUpdateRequired
        DatabaseNotWritable
    End Enum

    ''' <summary>
    ''' Outcomes of saving a project, with Success distinct from SuccessWithInvalidOutputDirectory.
    ''' </summary>
    Public Enum SaveProjectState
        FailToCommit
        Success
        NoProjectCheckedOut
        SuccessWithInvalidOutputDirectory
    End Enum

    ''' <summary>
    ''' Matches the (status, incrementer) arguments that BackupDatabase passes when it raises
    ''' UpgradeDatabaseStatusReport.
    ''' </summary>
    Public Delegate Sub UpgradeDatabaseStatusReportEventHandler(ByVal status As String, ByVal incrementer As Integer)

    Public Enum enuCheckedOutToType
        Nobody
        CurrentUser
        SomeoneElse
        Undefined
    End Enum

End Class

#Region " Global Company datatype "

''' <summary>
''' The single exception type thrown by the methods above; callers either pass the caught exception
''' as innerException or pass only a message, in which case the inner exception is Nothing.
''' </summary>
Public Class ProjectStoreException
    Inherits System.Exception

    Public Sub New(ByVal msg As String, Optional ByVal innerException As Exception = Nothing)
        MyBase.New(msg, innerException)
    End Sub
End Class
#End Region
