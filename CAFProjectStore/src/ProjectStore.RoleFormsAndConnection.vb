' Reads and writes project data in a Jet database file through OleDb adapters and commands, most
' of which store records as XML text in a content column that is parsed into typed objects. Form
' lists are fetched per contract type, ordered, and then filtered by issuer role. Projects,
' companies, role forms and the address book are loaded on request. Add and Delete methods only
' stage row changes in DataTables; nothing reaches the file until an Update method runs with
' acceptChanges True, and RejectChanges rolls the staged edits back. Connect must open
' OleDbConnection1 before any adapter or command here can run, and Disconnect drops the cached
' tables and the address book.
Imports System.Data.OleDb
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl
#Region "Declarations"

#End Region

    ''' <summary>
    ''' Filtering applies only when IsDesignAndBuild or IsMinorWorks11 is true; otherwise, or on any
    ''' exception, the input list comes back unchanged. Each row is kept or dropped by its form
    ''' code. For example, with role Contractor, STR_FORMCODE_INSTRUCTION_DB05 is dropped,
    ''' STR_FORMCODE_INTERIM_PAYMENT_DB05 is kept, and a code in no Case is kept.
    ''' </summary>
    Private Function FilterFormsForIssuerRole(ByRef rdtFormList As DataTable, ByRef rstrContractForm As String, ByRef rstrIssuerRole As String, Optional ByVal strContractRev As String = "") As DataTable
        Try
            ' Or, unlike OrElse, evaluates both checks every time.
            If (IsDesignAndBuild(rstrContractForm) Or IsMinorWorks11(rstrContractForm, strContractRev)) Then
                ' A blank role is treated as employer agent. Because the parameter is ByRef, the
                ' caller's variable is also changed; GetFormsOfContractType passes a ByVal copy,
                ' so only that copy changes.
                If rstrIssuerRole = "" Then rstrIssuerRole = STR_ROLENAME_EMPLOYER_AGENT
                ' Copy followed by Clear gives an empty table with the same columns, so ImportRow
                ' can carry each row over intact.
                Dim dtOutputList As DataTable = rdtFormList.Copy
                dtOutputList.Clear()
                For Each drow As DataRow In rdtFormList.Rows
                    Select Case drow.Item(STR_DBFIELDNAME_ID).ToString
                        ' These employer-side forms survive only for the employer or employer
                        ' agent role, so any other role loses them.
                        Case STR_FORMCODE_REVISION_TO_COMPLETION_DB05, STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05, STR_FORMCODE_INSTRUCTION_DB05, STR_FORMCODE_FINAL_STATEMENT_DB05, STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05,
                        STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05, STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05,
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16, STR_FORMCODE_INSTRUCTION_DB16, STR_FORMCODE_FINAL_STATEMENT_DB16,
                        STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16, STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16,
                        STR_FORMCODE_INTERIM_PAYMENT_DB16, STR_FORMCODE_INSTRUCTION_DB16, STR_FORMCODE_INTERIM_PAYMENT_DB16, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16,
                        STR_FORMCODE_STATEMENT_OF_RETENTION_DB16, STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16
                            If rstrIssuerRole = STR_ROLENAME_EMPLOYER Or rstrIssuerRole = STR_ROLENAME_EMPLOYER_AGENT Then dtOutputList.ImportRow(drow)
                        ' Contractor-side forms survive only for the contractor or contractor
                        ' agent role.
                        Case STR_FORMCODE_INTERIM_PAYMENT_DB05, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, STR_FORMCODE_STATEMENT_OF_RETENTION_DB05,
                        STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05
                            If rstrIssuerRole = STR_ROLENAME_CONTRACTOR Or rstrIssuerRole = STR_ROLENAME_CONTRACTOR_AGENT Then dtOutputList.ImportRow(drow)
                        ' Progress payment certificates are kept for every role. Their title is
                        ' first changed in the source row, so the imported copy also carries the
                        ' new title.
                        Case STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT05,
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT05, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16,
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16
                            'Change the title
                            drow("FormTitle") = "Interim Certificate"
                            dtOutputList.ImportRow(drow)
                        Case Else
                            dtOutputList.ImportRow(drow)
                    End Select
                Next
                Return dtOutputList
            End If
        Catch ex As Exception
            ' No partly filtered table is returned; a failure yields the full ordered list.
            Return rdtFormList
        End Try
        Return rdtFormList
    End Function

    ''' <summary>
    ''' The member table is created once and then cleared and refilled on each call, so it always
    ''' holds only the last contract type asked for. Fill errors are wrapped in
    ''' ProjectStoreException. OrderForms then runs outside the Try, so its errors are not wrapped.
    ''' The role filter is applied last.
    ''' </summary>
    Public ReadOnly Property GetFormsOfContractType(ByVal formOfContractID As String, Optional ByVal vstrIssuerRole As String = "", Optional vstrContractRev As String = "") As DataTable
        Get
            If m_FormsInContractTable Is Nothing Then
                m_FormsInContractTable = New DataTable
            End If

            Try
                FormsInContractAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_CONTRACTTYPE).Value = formOfContractID
                ' Without Clear, Fill would add to or merge with the rows from the previous call.
                m_FormsInContractTable.Clear()

                FormsInContractAdapter.Fill(m_FormsInContractTable)
            Catch ex As Exception
                Throw New ProjectStoreException("Error reading Forms in Contract", ex)
            End Try
            Dim dtFormList As DataTable = OrderForms(m_FormsInContractTable)
            Return FilterFormsForIssuerRole(dtFormList, formOfContractID, vstrIssuerRole, vstrContractRev)
        End Get
    End Property


    ''' <summary>
    ''' Returns a fresh table with no parameter on each call, so callers never share its rows.
    ''' </summary>
    Public Function GetForms() As DataTable
        Try
            Dim FormsTable As New DataTable
            FormsAdapter.Fill(FormsTable)
            Return FormsTable
        Catch ex As Exception
            Throw New ProjectStoreException("Error reading Forms table", ex)
        End Try
    End Function

    ''' <summary>
    ''' An empty ID returns Nothing without a query. Any failure, such as no matching row or bad
    ''' XML, shows a message box and also returns Nothing, so callers must handle Nothing rather
    ''' than an exception.
    ''' </summary>
    Public ReadOnly Property GetProject(ByVal strProjectID As String) As ProjectType
        Get
            Try
                If strProjectID = "" Then Return Nothing

                Dim projectTable As New DataTable
                ProjectAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strProjectID
                ProjectAdapter.Fill(projectTable)
                ' Rows(0) throws when the ID matches nothing; the Catch below handles that case.
                Dim projectDOMString As String = CStr(projectTable.Rows(0)(STR_DBFIELDNAME_CONTENT))
                Dim xmlDoc As New Xml.XmlDocument
                xmlDoc.LoadXml(projectDOMString)
                ' The project object is built from the first child of the document's root element,
                ' not from the root itself.
                Return New ProjectType(xmlDoc.DocumentElement.FirstChild)
            Catch ex As Exception
                MessageBox.Show("Unable to open this job contact QUAVOVEX Software Support.", "QUAVOVEX Contract Administrator")
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Parses each row's XML content from GetRoleForms(True) into a RoleFormType, keeping the
    ''' table's row order. An empty table returns Nothing rather than an empty array, because the
    ''' array is never allocated. Parse errors are not caught here.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetRoleFormsObjects() As RoleFormType()
        Dim ctr As Integer

        Dim xmlDoc As New Xml.XmlDocument
        Dim CurrentRoleForm As New RoleFormType
        Dim resultArray As RoleFormType() = Nothing

        'Read the list from the database

        Dim roleFormTable As DataTable = Me.GetRoleForms(True)
        Dim roleFormString As String
        If Not roleFormTable Is Nothing Then
            For ctr = 0 To roleFormTable.Rows.Count - 1
                roleFormString = CStr(roleFormTable.Rows(ctr)(STR_DBFIELDNAME_CONTENT))
                xmlDoc = New Xml.XmlDocument
                xmlDoc.LoadXml(roleFormString)
                CurrentRoleForm = New RoleFormType(xmlDoc.DocumentElement.FirstChild)
                ' The array grows to ctr+1 elements on each row, so three rows give indices 0 to
                ' 2.
                ReDim Preserve resultArray(ctr)
                resultArray(ctr) = CurrentRoleForm
            Next

            Return resultArray
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Wraps the new item in a fresh CaltaDorType and stores that container's XML as the content of
    ''' a row keyed by the instruction name. The row is only staged; UpdateInstructionTypes(True)
    ''' writes it. Any failure, including a rejected row, is wrapped with the instruction name.
    ''' </summary>
    Public Sub AddInstructionType(ByVal instructionName As String)
        Try
            Dim instructionTypesTable As DataTable = Me.GetInstructionItemTypes
            Dim newInstructionType As New InstructionItemType(instructionName)
            Dim r As New CaltaDorType

            r.AddGlobalInstructionItemType(newInstructionType)

            ' The stored content is the container's node, not the bare item.
            Dim newInstructionTypeContent As String = r.getDOMNode().OuterXml
            Dim newDataRow As DataRow = instructionTypesTable.NewRow
            newDataRow(STR_DBFIELDNAME_ID) = instructionName
            newDataRow(STR_DBFIELDNAME_CONTENT) = newInstructionTypeContent
            instructionTypesTable.Rows.Add(newDataRow)
        Catch ex As Exception
            Throw New ProjectStoreException("Could not add instruction type: " & instructionName, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a role form holding one Role and serialises it inside a CaltaDorType, keyed by the
    ''' role name. The row is only staged in the table from GetRoleForms(False) until
    ''' UpdateRoleForms(True) runs.
    ''' </summary>
    Public Sub AddRoleForm(ByVal roleName As String)
        Try
            Dim roleFormsTable As DataTable = GetRoleForms(False)

            'Create new Role
            Dim newRoleForm As New RoleFormType
            newRoleForm.AddRole(New Role(roleName))
            ' AddRoleFormForms must run before the XML is taken below, or its additions would not
            ' be stored.
            AddRoleFormForms(newRoleForm)


            Dim r As New CaltaDorType
            r.AddRoleForm(newRoleForm)

            Dim newRoleFormContent As String = r.getDOMNode().OuterXml
            Dim newDataRow As DataRow = roleFormsTable.NewRow
            newDataRow(STR_DBFIELDNAME_ID) = roleName
            newDataRow(STR_DBFIELDNAME_CONTENT) = newRoleFormContent
            ' Rows added here are flagged as custom.
            newDataRow(STR_DBISCUSTOM) = 1
            roleFormsTable.Rows.Add(newDataRow)
        Catch ex As Exception
            Throw New ProjectStoreException("Could not add role: " & roleName, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rows.Find looks up by primary key, and a missing name does nothing. Delete only marks the
    ''' row, and a row added but not yet saved is removed outright. The file changes only when
    ''' UpdateInstructionTypes(True) runs.
    ''' </summary>
    Public Sub DeleteInstructionItemType(ByVal instructionName As String)
        Try
            Dim dr As DataRow = Me.GetInstructionItemTypes.Rows.Find(instructionName)
            If Not dr Is Nothing Then dr.Delete()
        Catch ex As Exception
            Throw New ProjectStoreException("Could not delete instruction" & instructionName, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Works the same way for role forms: an unknown name is ignored, and the deletion is pushed by
    ''' UpdateRoleForms(True).
    ''' </summary>
    Public Sub DeleteRoleForm(ByVal roleName As String)
        Try
            Dim dr As DataRow = Me.GetRoleForms(False).Rows.Find(roleName)
            If Not dr Is Nothing Then dr.Delete()
        Catch ex As Exception
            Throw New ProjectStoreException("Could not delete role" & roleName, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing when the role-form table was never loaded or was dropped by Disconnect. True
    ''' pushes all staged inserts, edits and deletions. False reverts all of them, including added
    ''' rows.
    ''' </summary>
    Public Sub UpdateRoleForms(ByVal acceptChanges As Boolean)
        If Not m_RoleFormsTable Is Nothing Then
            Try
                If acceptChanges Then
                    RoleFormsAdapter.Update(m_RoleFormsTable)
                Else
                    m_RoleFormsTable.RejectChanges()
                End If
            Catch ex As Exception
                Throw New ProjectStoreException("Error updating changes to Roles", ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike the staged methods, this writes at once. It loads the single row whose ID is the
    ''' role's text, replaces its content with the whole owner document's XML, and saves it. If no
    ''' row matches, Rows(0) throws and the error is wrapped. The cached role-form table is not
    ''' refreshed.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub UpdateRoleForm(rForm As RoleFormType)
        Try
            Dim RoleFormsTable As New DataTable
            RoleFormAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = rForm.GetRole.ToString
            RoleFormAdapter.Fill(RoleFormsTable)
            RoleFormsTable.Rows(0)(STR_DBFIELDNAME_CONTENT) = rForm.getDOMNode().OwnerDocument.OuterXml.ToString
            RoleFormAdapter.Update(RoleFormsTable)
        Catch ex As Exception
            Throw New ProjectStoreException("Error updating changes to Roles", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Only clears the flag, so the next GetAddressBook call reloads from the file.
    ''' </summary>
    Public Sub UninitAddressBook()
        m_blnIsAddressBookInitialised = False
    End Sub

    ''' <summary>
    ''' Loads lazily: it clears the dataset, fills companies and then their roles, and marks the
    ''' loaded rows unchanged. The flag is set only after both fills succeed. Load errors are
    ''' swallowed by the inner Try, so the dataset may come back partly filled and the next call
    ''' will try again.
    ''' </summary>
    Public Function GetAddressBook() As DataSet
        Try
            Try
                If Not m_blnIsAddressBookInitialised Then
                    AddressBookDataSet.Clear()
                    CompanysAdapter.Fill(AddressBookDataSet)
                    RolesForCompanysAdapter.Fill(AddressBookDataSet)
                    AddressBookDataSet.AcceptChanges()
                    m_blnIsAddressBookInitialised = True
                End If
            Catch ex As Exception
            End Try
            Return AddressBookDataSet
        Catch ex As Exception
            Throw New ProjectStoreException("Error Reading Address Book", ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the shared-mode Jet 4.0 OLE DB string for the given file path. Share Deny None lets
    ''' other processes open the same file at the same time, and Database Locking Mode=1 asks Jet
    ''' for row-level locking.
    ''' </summary>
    Private Function ConnectionString(ByVal location As String) As String
        Return ("Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Registry Path=;" _
            & "Jet OLEDB:Database Locking Mode=1;" _
            & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;" _
            & "Data Source=" & location & ";" _
            & "Password=;" _
            & "Jet OLEDB:Engine Type=5;Jet OLEDB:Global Bulk Transactions=1;" _
            & "Provider=""Microsoft.Jet.OLEDB.4.0"";" _
            & "Jet OLEDB:System database=;" _
            & "Jet OLEDB:SFP=False;" _
            & "Extended Properties=;" _
            & "Mode=Share Deny None;" _
            & "Jet OLEDB:New Database Password=;" _
            & "Jet OLEDB:Create System Database=False;" _
            & "Jet OLEDB:Don't Copy Locale on Compact=False;" _
            & "Jet OLEDB:Compact Without Replica Repair=False;" _
            & "User ID=Admin;Jet OLEDB:Encrypt Database=False")
    End Function
    ''' <summary>
    ''' Returns the Windows user name of the current process, or Nothing if reading it fails.
    ''' </summary>
    Public Function GetCurrentUser() As String
        Try
            Dim userID As String = Environment.UserName
            Dim l As Integer = userID.Length
            Return userID
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the computer name in the same way, with Nothing on failure.
    ''' </summary>
    Public Function GetMachineID() As String
        Try
            Dim machineID As String = Environment.MachineName
            Dim l As Integer = machineID.Length
            Return machineID
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Either returns True or throws a ProjectStoreException; it never returns False. Opening a
    ''' connection that is already open also throws and is wrapped.
    ''' </summary>
    Public Function Connect(ByVal dbname As String) As Boolean
        Try
            'Connect to the file - we need to password protect otherwise we cannot
            'mix users in the database.
            OleDbConnection1.ConnectionString = ConnectionString(dbname)
            OleDbConnection1.Open()
            Return True
        Catch ex As Exception
            Throw New ProjectStoreException("Could not connect to project file " & m_Location, ex)
        End Try
    End Function

    ''' <summary>
    ''' Drops the address book and the cached instruction-type and role-form tables before closing,
    ''' so pending staged edits in those tables are lost. Close errors are ignored.
    ''' </summary>
    Public Sub Disconnect()
        If m_blnIsAddressBookInitialised Then
            m_blnIsAddressBookInitialised = False
            AddressBookDataSet.Clear()
        End If

        m_InstructionTypesTable = Nothing
        m_RoleFormsTable = Nothing

        If Me.IsConnected Then
            Try
                OleDbConnection1.Close()
            Catch ex As Exception
                'We will disconnect whether or no throwing an exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens m_Location read/write while denying other readers and writers, unlike the shared
    ''' string from ConnectionString.
    ''' </summary>
    Private Function GetExclusiveConnectionString() As String
        Dim connectionString As String = _
        "Provider=Microsoft.Jet.OLEDB.4.0;" & _
        "Data Source=" & m_Location & ";" & _
        "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;" & _
        "Mode=ReadWrite|Share Deny Read|Share Deny Write;" & _
        "Persist Security Info=True;"
        Return connectionString
    End Function

    ''' <summary>
    ''' Any state other than Open, including Broken, counts as not connected.
    ''' </summary>
    Public Function IsConnected() As Boolean
        Return OleDbConnection1.State = ConnectionState.Open
    End Function

    ''' <summary>
    ''' Returns Nothing when no row matches. Any other failure, such as unparsable XML, is reported
    ''' with the same "no longer exists" message.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetCompany(ByVal strCompanyID As String) As ContactType
        Try
            Dim table As New DataTable
            CompanyAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = strCompanyID
            CompanyAdapter.Fill(table)

            If table.Rows.Count > 0 Then
                Dim companyDOMString As String = CStr(table.Rows(0)(STR_DBFIELDNAME_CONTENT))
                Dim xmlDoc As New Xml.XmlDocument
                xmlDoc.LoadXml(companyDOMString)
                Return New ContactType(xmlDoc.DocumentElement.FirstChild)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New ProjectStoreException("Error reading Company: this company no longer exists in the data store.", ex)
        End Try
    End Function


    ''' <summary>
    ''' Reads the reference, code and title from attributes of the form child, and the number and
    ''' creation date from child elements of xmlForm. The number falls back to the sequence number
    ''' only when no draft number element exists; an empty draft element gives "" and no fallback. A
    ''' missing DateCreated element throws.
    ''' </summary>
    Private Sub SetFormDetails(ByVal xmlForm As Xml.XmlNode, ByRef strFormRef As String, ByRef strFormCode As String, ByRef strFormTitle As String, ByRef strFormNo As String, ByRef strDateCreated As String, ByVal IsIssued As Boolean)
        Try
            Dim xmlFormNode As Xml.XmlNode = GetXMLChildNode(xmlForm, STR_NODE_FORM)
            strFormRef = GetXMLAttributeValue(xmlFormNode, "FormRef")
            strFormCode = GetXMLAttributeValue(xmlFormNode, STR_NODE_FORM_CODE)
            strFormTitle = GetXMLAttributeValue(xmlFormNode, "FormTitle")
            strFormNo = CStr(GetXMLChildNodeValue(xmlForm, STR_NODE_DRAFT_NUMBER))
            If strFormNo Is Nothing Then strFormNo = CStr(GetXMLChildNodeValue(xmlForm, STR_NODE_SEQUENCE_NUMBER))
            strDateCreated = GetXMLChildNode(xmlForm, "DateCreated").InnerText
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Scans attributes in order and returns the first exact, case-sensitive name match. It returns
    ''' Nothing when the attribute is absent or the node has no attribute collection.
    ''' </summary>
    Private Function GetXMLAttributeValue(ByVal nodNode As Xml.XmlNode, ByVal strAttributeName As String) As String
        Dim xmlAttribute As Xml.XmlAttribute

        Try
            For Each xmlAttribute In nodNode.Attributes
                If xmlAttribute.Name = strAttributeName Then
                    Return xmlAttribute.Value.ToString
                End If
            Next
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Searches direct children only and returns the first whose Name, prefix included, matches
    ''' exactly, or Nothing.
    ''' </summary>
    Private Function GetXMLChildNode(ByVal nodParentNode As Xml.XmlNode, ByVal strChildNodeName As String) As Xml.XmlNode
        Dim xmlChildNode As Xml.XmlNode

        Try
            For Each xmlChildNode In nodParentNode.ChildNodes
                If xmlChildNode.Name = strChildNodeName Then
                    Return xmlChildNode
                End If
            Next
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the InnerText of the first match, so an empty element gives "" while a missing one
    ''' gives Nothing.
    ''' </summary>
    Private Function GetXMLChildNodeValue(ByVal nodParentNode As Xml.XmlNode, ByVal strChildNodeName As String) As Object
        Dim xmlChildNode As Xml.XmlNode

        Try
            For Each xmlChildNode In nodParentNode.ChildNodes
                If xmlChildNode.Name = strChildNodeName Then
                    Return xmlChildNode.InnerText.ToString
                End If
            Next
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' True pushes staged instruction-type edits, and False reverts them. If the table is Nothing,
    ''' either path fails and surfaces as ProjectStoreException.
    ''' </summary>
    Public Sub UpdateInstructionTypes(ByVal acceptChanges As Boolean)
        Try
            If acceptChanges Then
                InstructionTypesAdapter.Update(m_InstructionTypesTable)
            Else
                m_InstructionTypesTable.RejectChanges()
            End If
        Catch ex As Exception
            Throw New ProjectStoreException("Error updating instruction item types.", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Only the first matching user row counts. No row, or a row held by userID, returns False and
    ''' leaves someoneElseID untouched. A row held by anyone else returns True and names that
    ''' holder, using "an unknown user" when the ID is blank.
    ''' </summary>
    Public Function IsProjectCheckedOut(ByVal projectID As String, ByVal userID As String, Optional ByRef someoneElseID As String = "") As Boolean
        If m_UsersTable Is Nothing Then
            m_UsersTable = New DataTable
        End If

        Try
            UsersAdapter.SelectCommand.Parameters("Record_ID").Value = projectID
            UsersAdapter.SelectCommand.Parameters("Record_Type").Value = "Project"

            m_UsersTable.Clear()

            UsersAdapter.Fill(m_UsersTable)

            If m_UsersTable.Rows.Count = 0 Then
                Return False
            Else
                If m_UsersTable.Rows(0)(STR_DBFIELDNAME_ID) = userID Then
                    Return False
                Else
                    someoneElseID = CStr(m_UsersTable.Rows(0)(STR_DBFIELDNAME_ID))
                    If someoneElseID = "" Then
                        someoneElseID = "an unknown user"
                    End If
                    Return True
                End If

            End If
        Catch ex As Exception
            ' The cached table is dropped so the next call starts with a new one.
            m_UsersTable = Nothing
            Throw New ProjectStoreException("Error reading Users Data", ex)
        End Try
    End Function
    ''' <summary>
    ''' OleDb uses positional "?" markers, so the parameter name is ignored and only the order
    ''' matters. When no row matches, ExecuteScalar gives Nothing and CStr passes it through. Errors
    ''' show a message box and return "".
    ''' </summary>
    Public Function GetLogoIDFromBase64(ByVal TheBase64 As String) As String
        Try
            Dim command As OleDbCommand = OleDbConnection1.CreateCommand
            command.CommandText = "SELECT ID FROM [Custom Logos] WHERE [Binary] = ?"
            command.Parameters.Add("@Binary", OleDbType.LongVarWChar).Value = If(TheBase64, "")
            Return CStr(command.ExecuteScalar)
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Looks up the stored text for a logo ID, with the same Nothing-when-absent and ""-on-error
    ''' results.
    ''' </summary>
    Public Function GetLogoBase64FromLogoID(ByVal LogoID As String) As String
        Try
            Dim command As OleDbCommand = OleDbConnection1.CreateCommand
            command.CommandText = "SELECT [Binary] FROM [Custom Logos] WHERE ID = ?"
            command.Parameters.Add("@ID", OleDbType.VarWChar).Value = If(LogoID, "")
            Return CStr(command.ExecuteScalar)
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace)
            Return ""
        End Try
    End Function
End Class
