' Keeps job records in an OLE DB database. It checks jobs out to a user, saves them back, creates
' new ones, and mirrors each job's XML to a JobData.xml file in its output folder. CheckOutProject
' adds or refreshes a "Project" row in the Users table. CheckInProject upserts the Projects row,
' rebuilds the forms-in-project rows, and can release the checkout through _undoCheckoutProject
' inside the same transaction. CheckInProject and CreateNewJob then refresh the in-memory
' m_ProjectsTable cache. The adapters, OleDbConnection1 and the member tables m_UsersTable and
' m_FormsInProjectTable are shared between calls, so each method re-points the adapter commands'
' Transaction before running them.
Imports System.Data.OleDb
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports Altova.Types
Imports System.IO
Imports System.Xml

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

#Region " Member Variables "

    ' Certain fields are stored in the main database as an optimization to save parsing the large XML
    ' data. This is not normalisation, the Content field is the formal storage -- but editors should
    ' feel free to use these extra fields.

#End Region


#Region "Job Record Management"

    ''' <summary>
    ''' Inserts one row into Custom Logos holding the GUID and the base64 text, with no transaction.
    ''' Any exception is shown in a message box and reported as False rather than thrown, so callers
    ''' must test the result. A Nothing argument is stored as an empty string.
    ''' </summary>
    Public Function SaveLogoIDFromBase64(TheBase64 As String, TheGuid As String) As Boolean
        Try
            Dim cmd As OleDbCommand = OleDbConnection1.CreateCommand()
            cmd.CommandText = "INSERT INTO [Custom Logos] (ID,[Binary]) VALUES (?,?)"
            ' OleDb binds "?" placeholders by position, so these parameters must be added in the
            ' same order as the columns in the INSERT; the names are only labels.
            cmd.Parameters.AddWithValue("@ID", If(TheGuid, String.Empty))
            ' The binary column is bound explicitly as long text, so the base64 string is not
            ' bound with the type inferred from a plain string value.
            cmd.Parameters.Add("@Binary", OleDbType.LongVarWChar).Value = If(TheBase64, String.Empty)
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message + vbCrLf + ex.StackTrace)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refuses to proceed if IsProjectCheckedOut reports the project as held and names the holder.
    ''' Otherwise it loads the project and records a Users row for this user and machine in a
    ''' transaction. It returns the loaded project, or Nothing with nothing written when the project
    ''' does not exist. Database failures are rolled back and rethrown as ProjectStoreException.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function CheckOutProject(ByVal projectID As String, ByVal userID As String, ByVal machineID As String) As ProjectType
        Dim checkedOutBy As String = ""

        ' The check runs before the Try, so this exception reaches the caller unwrapped and no
        ' transaction is involved. The holder named in the message is whatever checkedOutBy holds
        ' after the call.
        If IsProjectCheckedOut(projectID, userID, checkedOutBy) = True Then
            Throw New ProjectStoreException("This job is currently being edited by " & checkedOutBy & ".  " & vbCrLf & _
            "You will not be able to edit the job whilst it remains checked out.")
        End If

        Dim projectType As ProjectType = Me.GetProject(projectID)
        ' No Users row is written for a missing project, so callers must test the result for
        ' Nothing.
        If projectType Is Nothing Then
            Return projectType
        End If

        Dim trans As OleDbTransaction = Nothing
        Try
            'Clean the table for the Inserts to work
            Me.m_UsersTable.Clear()
            'Re-populate the user table
            Me.UsersAdapter.Fill(Me.m_UsersTable)

            ' Use the transaction to avoid checking in a project twice
            Dim cmd As OleDbCommand = Me.OleDbConnection1.CreateCommand
            ' Once a transaction is pending on the connection, every command run on it must carry
            ' that transaction. That is why the ad hoc command and both adapter commands used by
            ' Update are all assigned it.
            trans = Me.OleDbConnection1.BeginTransaction
            cmd.Transaction = trans
            Me.UsersAdapter.InsertCommand.Transaction() = cmd.Transaction
            Me.UsersAdapter.UpdateCommand.Transaction() = cmd.Transaction

            ' To check out, the job must be added to the recent items database *and* assigned to a user
            ' so that it can be viewed *but not edited* in the recent items window.  Also check that only
            ' one user has a document checked out at any one time.
            cmd.CommandText = "SELECT ID FROM Users WHERE [Record ID] = ?"
            ' A Nothing ID is bound as an empty string, so it matches no row instead of failing to
            ' bind.
            cmd.Parameters.AddWithValue("@RecordID", If(projectID, String.Empty))
            Dim userRow As DataRow
            ' An existing row is reused only when its ID equals userID. For example, if user "u1"
            ' already holds project "P", that row is updated with the new machine and time. In
            ' every other case a new row is added.
            If Not cmd.ExecuteScalar Is Nothing AndAlso _
               cmd.ExecuteScalar.ToString = userID Then
                ' The filter is a DataTable expression built from a literal, so single quotes are
                ' doubled: an ID of O'B becomes 'O''B'. Index (0) relies on the Fill above having
                ' loaded the matching row.
                userRow = m_UsersTable.Select("[Record ID] ='" + If(projectID, String.Empty).Replace("'", "''") + "'")(0)
            Else
                userRow = Me.m_UsersTable.NewRow
                Me.m_UsersTable.Rows.Add(userRow)
            End If
            userRow(STR_DBFIELDNAME_RECORDID) = projectID
            userRow(STR_DBFIELDNAME_MACHINEID) = machineID
            userRow(STR_DBFIELDNAME_ID) = userID
            ' The record type "Project" is the same value UndoCheckoutProject filters on when it
            ' removes checkouts.
            userRow(STR_DBFIELDNAME_RECORDTYPE) = "Project"
            userRow(STR_DBFIELDNAME_TIMESTAMP) = Now
            ' Update sends the added or modified row through the Insert or Update command inside
            ' the transaction; nothing is visible to others until the commit below.
            Me.UsersAdapter.Update(Me.m_UsersTable)
            cmd.Transaction.Commit()

            Return projectType

        Catch ex As Exception
            ' Any failure after the transaction starts undoes the partial Users change before the
            ' exception is wrapped.
            If trans IsNot Nothing Then trans.Rollback()
            Throw New ProjectStoreException("Could not check out project", ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads every Users row matching this project ID with record type "Project" and deletes them
    ''' all in its own transaction. No user is supplied, so the rows are removed whoever holds them.
    ''' Returns False when there is no such row, and True after the deletes commit.
    ''' </summary>
    Public Function UndoCheckoutProject(ByVal projectID As String) As Boolean
        If Me.m_UsersTable Is Nothing Then
            Me.m_UsersTable = New DataTable
        End If
        Dim trans As OleDbTransaction = Nothing

        Try
            ' These parameters are looked up by name, so the adapter's SelectCommand must define
            ' Record_ID and Record_Type or the lookup throws.
            Me.UsersAdapter.SelectCommand.Parameters("Record_ID").Value = projectID
            Me.UsersAdapter.SelectCommand.Parameters("Record_Type").Value = "Project"

            Me.m_UsersTable.Clear()
            Me.UsersAdapter.Fill(Me.m_UsersTable)

            ' If no record exists, the project is not checked out
            ' And so cannot be "undone"
            If Me.m_UsersTable.Rows.Count = 0 Then
                Return False
            End If

            ' The transaction starts only after the empty check, so the early False return never
            ' leaves a transaction open.
            trans = Me.OleDbConnection1.BeginTransaction
            Me.UsersAdapter.DeleteCommand.Transaction() = trans
            ' Delete only marks each row as Deleted and does not remove it, so indexing up to the
            ' original Count stays valid. Update then issues one DELETE per marked row.
            For i As Integer = 0 To Me.m_UsersTable.Rows.Count - 1
                Me.m_UsersTable.Rows(i).Delete()
            Next
            Me.UsersAdapter.Update(Me.m_UsersTable)
            ' DeleteCommand.Transaction is the same object as trans, so this commits the deletes
            ' begun above.
            Me.UsersAdapter.DeleteCommand.Transaction.Commit()
            Return True

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            Throw New ProjectStoreException("Error undoing project checkout", ex)
        End Try
    End Function

    ''' <summary>
    ''' Does the same work as UndoCheckoutProject but joins the caller's transaction and neither
    ''' commits nor rolls back. CheckInProject uses it so that releasing the checkout and saving the
    ''' project succeed or fail together. The deletes stay pending until the caller commits.
    ''' </summary>
    Private Function _undoCheckoutProject(ByVal projectID As String, ByVal trans As OleDbTransaction) As Boolean
        If Me.m_UsersTable Is Nothing Then
            Me.m_UsersTable = New DataTable
        End If

        Try
            Me.UsersAdapter.SelectCommand.Parameters("Record_ID").Value = projectID
            Me.UsersAdapter.SelectCommand.Parameters("Record_Type").Value = "Project"

            Me.m_UsersTable.Clear()
            Me.UsersAdapter.DeleteCommand.Transaction() = trans
            ' The select must also carry the caller's transaction, because Fill runs while that
            ' transaction is pending on the connection.
            Me.UsersAdapter.SelectCommand.Transaction() = trans
            Me.UsersAdapter.Fill(Me.m_UsersTable)

            ' If no record exists, the project is not checked out
            ' And so cannot be "undone"
            If Me.m_UsersTable.Rows.Count = 0 Then
                Return False
            End If

            For i As Integer = 0 To Me.m_UsersTable.Rows.Count - 1
                Me.m_UsersTable.Rows(i).Delete()
            Next
            Me.UsersAdapter.Update(Me.m_UsersTable)
            ' True means the rows were deleted only within the caller's transaction; they
            ' disappear for good only when the caller commits.
            Return True
        Catch ex As Exception
            ' The rollback will be done in the calling procedure
            Throw New ProjectStoreException("Error undoing project checkout", ex)
        End Try

    End Function


    ''' <summary>
    ''' Saves the project into the Projects table, refreshes the forms-in-project rows, and releases
    ''' the checkout unless bKeepCheckedOut is True. It then updates the m_ProjectsTable cache. When
    ''' tr is supplied, all the work joins it and committing is left to the caller; otherwise a
    ''' transaction is started and committed here. It returns Success or throws
    ''' ProjectStoreException after a rollback, including a rollback of a caller-supplied
    ''' transaction.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function CheckInProject(ByVal project As ProjectType, Optional ByVal bKeepCheckedOut As Boolean = False, Optional ByVal blnDoDemoOrImportJobs As Boolean = False, Optional ByRef tr As OleDbTransaction = Nothing) As SaveProjectState
        Dim projTable As New DataTable
        Dim projRow As DataRow
        Dim outState As SaveProjectState = SaveProjectState.Success

        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing

        Try
            ' This string is the key for the Projects row, the forms rows, the checkout rows and
            ' the cache lookup.
            Dim projectID As String = project.GetProjectID.ToString

            ' Get a new project row, or an existing one if
            ' overwriting
            Me.ProjectAdapter.SelectCommand.Parameters(STR_DBFIELDNAME_ID).Value = projectID

            If Not tr Is Nothing Then
                trans = tr
            Else
                trans = OleDbConnection1.BeginTransaction
            End If


            ' Together with undoing checkout, the two updates
            ' Should be done as an all or nothing
            With Me.ProjectAdapter
                ' All four commands are enlisted because Fill uses the select and Update may
                ' insert, update or delete while the transaction is pending.
                .UpdateCommand.Transaction() = trans
                .SelectCommand.Transaction() = trans
                .InsertCommand.Transaction() = trans
                .DeleteCommand.Transaction() = trans

                .Fill(projTable)
                ' Upsert: an empty fill gives a new row keyed by the ID, so Update issues an
                ' INSERT. Otherwise the first row is edited, so Update issues an UPDATE.
                If projTable.Rows.Count = 0 Then
                    projRow = projTable.NewRow
                    projRow(Me.STR_DBFIELDNAME_ID) = projectID
                    projTable.Rows.Add(projRow)
                Else
                    projRow = projTable.Rows(0)
                End If
            End With

            ' Amend timestamp contract.LastEdited
            TimeStampContractLastEdited(project)

            ' don't lock up the app if an exception is thrown when reading/writing all of the XMLs
            Try
                ' The file is written after LastEdited was restamped, so it carries the new time.
                ' It holds the project node's XML, not the whole document. Any failure here, such
                ' as a missing output folder, is swallowed and the database save goes on.
                DumpXML(project.GetOutputDirectory().ToString, project.getDOMNode.OuterXml.ToString)
            Catch ex As Exception
                ' ignore errors
            End Try

            Dim iProjectType As Integer
            Dim strXML As String
            ' Each flag is read only after its Has check. Demo wins over Archive, so a contract
            ' with both flags True is saved as Demo.
            If project.GetContract.HasIsDemoJob AndAlso project.GetContract.GetIsDemoJob.Value Then
                iProjectType = CInt(JobType.Demo)
            ElseIf project.GetContract.HasIsArchivedJob AndAlso project.GetContract.GetIsArchivedJob.Value Then
                iProjectType = CInt(JobType.Archive)
            Else
                iProjectType = CInt(JobType.Normal)
            End If
            projRow(Me.STR_DBFIELDNAME_PROJECTTYPE) = iProjectType

            ' Legal text is reduced to form codes and references
            If (project.GetContract.HasIsConvertedJob AndAlso project.GetContract.GetIsConvertedJob.Value) _
            Or (project.GetContract.HasIsDemoJob AndAlso project.GetContract.GetIsDemoJob.Value) Then
                ' Converted and demo jobs store a fresh document containing only a new ProjectType
                ' built from this project's node. Every other job stores the whole owner document
                ' of the project node.
                Dim xmlTempDoc As New CaltaDorType
                Dim processedProject As New ProjectType(project.getDOMNode)
                xmlTempDoc.AddProject(processedProject)

                strXML = xmlTempDoc.getDOMNode.OuterXml
            Else
                strXML = project.getDOMNode.OwnerDocument.OuterXml.ToString
            End If

            projRow(Me.STR_DBFIELDNAME_CONTENT) = strXML

            ' These summary values are also reused below for the cache row. An exception from any
            ' of these reads reaches the outer Catch, which rolls the whole check-in back.
            Dim strContractType As String = project.GetContract.GetContractForm.GetFormOfContractType().ToString()
            projRow(Me.STR_DBFIELDNAME_CONTRACTTYPE) = strContractType
            Dim strContractRef As String = project.GetContract.GetReference().ToString()
            projRow(Me.STR_DBFIELDNAME_CONTRACTREF) = strContractRef
            Dim strWorksName As String = project.GetContract.GetWorks.GetCompanyName().ToString()
            projRow(Me.STR_DBFIELDNAME_WORKSNAME) = strWorksName
            Dim strEditedDate As String = CStr(project.GetContract.GetLastEdited.Value)
            projRow(Me.STR_DBFIELDNAME_EDITEDDATE) = strEditedDate
            Dim strOutputDir As String = project.GetOutputDirectory.ToString
            projRow(Me.STR_DBFIELDNAME_OUTPUTDIRPROJECTS) = strOutputDir
            Dim blnIsRecallable As Boolean
            If Not project.GetContract.HasIsRecallable Then
                blnIsRecallable = False
            Else
                ' IIf yields 1 or 0, and CType turns that into True or False; a contract without
                ' the element counts as not recallable.
                blnIsRecallable = CType(IIf(project.GetContract.GetIsRecallable.Value, 1, 0), Boolean)
            End If
            projRow(Me.STR_DBFIELDNAME_RECALL) = blnIsRecallable

            Dim strContractVersion As String = ""
            ' An absent revision is stored as an empty string, which also skips both cache
            ' adjustments further down.
            If project.GetContract.HasContractRevision Then
                strContractVersion = project.GetContract.GetContractRevision.ToString
            End If
            projRow(Me.STR_DBFIELDNAME_CONTRACTREV) = strContractVersion

            ' These variables are handed to SetFormDetails for every form, and their values are
            ' copied into the row straight after each call.
            Dim strContractNode, strFormCode, strFormTitle, strFormNumber, strFormDateCreated As String

            strContractNode = ""
            strFormCode = ""
            strFormTitle = ""
            strFormNumber = ""
            strFormDateCreated = ""

            ' The forms adapter takes the project adapter's transaction, so the forms rows belong
            ' to the same all-or-nothing save.
            Me.FormsInProjectAdapter.SelectCommand.Transaction() = Me.ProjectAdapter.UpdateCommand.Transaction
            Me.FormsInProjectAdapter.DeleteCommand.Transaction() = Me.ProjectAdapter.UpdateCommand.Transaction
            Me.FormsInProjectAdapter.UpdateCommand.Transaction() = Me.ProjectAdapter.UpdateCommand.Transaction
            Me.FormsInProjectAdapter.InsertCommand.Transaction() = Me.ProjectAdapter.UpdateCommand.Transaction

            ' The table is reloaded only for demo or import saves, or when it has never been
            ' loaded. Otherwise the rows left from the previous call are reused.
            If blnDoDemoOrImportJobs Or (Me.m_FormsInProjectTable Is Nothing) Then
                ' Work out which forms are in the project
                ' and store them in the registry (instead of a huge XML blob)
                m_FormsInProjectTable = Me.GetFormsInProject(project.GetProjectID.ToString())
            End If

            'This is done outside the other if statement to ensure that the table contains
            'all forms before deleting any records.
            For i As Integer = 0 To m_FormsInProjectTable.Rows.Count - 1
                ' Every loaded row is marked for deletion, and Update sends the deletes. A
                ' successful Update also removes those rows from the table, so the rows added
                ' below start from an empty set.
                Me.m_FormsInProjectTable.Rows(i).Delete()
            Next
            Me.FormsInProjectAdapter.Update(Me.m_FormsInProjectTable)

            If (project.GetContract).HasDraftForms() Then
                ' Each child node of the draft forms element becomes one row with draft status.
                ' These rows are only added to the table here and reach the database with the
                ' Update after the checkout release.
                For Each oNode As XmlNode In project.GetContract.GetDraftForms().getDOMNode.ChildNodes
                    Dim formRow As DataRow = m_FormsInProjectTable.NewRow

                    formRow(STR_DBFIELDNAME_PROJECTID) = projectID
                    formRow(STR_DBFIELDNAME_FORMSTATUS) = STR_DRAFT
                    SetFormDetails(oNode, strContractNode, strFormCode, strFormTitle, strFormNumber, strFormDateCreated, False)

                    formRow("FormRef") = strContractNode
                    formRow("FormCode") = strFormCode
                    formRow("FormTitle") = strFormTitle
                    formRow("FormNo") = strFormNumber
                    formRow("DateCreated") = strFormDateCreated

                    m_FormsInProjectTable.Rows.Add(formRow)
                Next

            End If

            If (project.GetContract).HasIssuedForms() Then

                ' Issued forms are handled the same way as drafts, with issued status.
                For Each oNode As XmlNode In project.GetContract.GetIssuedForms().getDOMNode.ChildNodes
                    Dim formRow As DataRow = m_FormsInProjectTable.NewRow

                    formRow(STR_DBFIELDNAME_PROJECTID) = projectID
                    formRow(STR_DBFIELDNAME_FORMSTATUS) = STR_ISSUED
                    SetFormDetails(oNode, strContractNode, strFormCode, strFormTitle, strFormNumber, strFormDateCreated, False)

                    formRow("FormRef") = strContractNode
                    formRow("FormCode") = strFormCode
                    formRow("FormTitle") = strFormTitle
                    formRow(STR_DBFIELDNAME_FORMNO) = strFormNumber
                    formRow("DateCreated") = strFormDateCreated

                    m_FormsInProjectTable.Rows.Add(formRow)
                Next
            End If

            ' Now undo the checkout
            If Not bKeepCheckedOut Then
                ' The release joins the project transaction. Its False result for "no checkout
                ' row" is ignored, so saving an unchecked-out job is not an error.
                Me._undoCheckoutProject(projectID, Me.ProjectAdapter.UpdateCommand.Transaction)
            End If

            ' Complete the project data commit
            Me.ProjectAdapter.Update(projTable)

            ' Adding the forms after the project row keeps every write in this method inside the
            ' one transaction.
            Me.FormsInProjectAdapter.Update(m_FormsInProjectTable)

            ' A caller-supplied transaction is left open here for the caller to commit or roll
            ' back.
            If tr Is Nothing Then
                trans.Commit()
            End If

            ' Add contract to local cache, - it's the most recent
            If Not m_ProjectsTable Is Nothing Then
                ' Rows.Find needs m_ProjectsTable to have a primary key. The cache is touched only
                ' after the database work has succeeded.
                Dim projectRow As DataRow = m_ProjectsTable.Rows.Find(project.GetProjectID.ToString)
                If projectRow Is Nothing Then
                    projectRow = m_ProjectsTable.NewRow
                    projectRow(Me.STR_DBFIELDNAME_ID) = projectID
                    m_ProjectsTable.Rows.Add(projectRow)
                End If

                'Update fields with new values
                projectRow(Me.STR_DBFIELDNAME_PROJECTTYPE) = iProjectType
                projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE) = strContractType
                projectRow(Me.STR_DBFIELDNAME_CONTRACTREF) = strContractRef
                projectRow(Me.STR_DBFIELDNAME_WORKSNAME) = strWorksName
                projectRow(Me.STR_DBFIELDNAME_EDITEDDATE) = strEditedDate
                projectRow(Me.STR_DBFIELDNAME_OUTPUTDIRPROJECTS) = strOutputDir
                projectRow(Me.STR_DBFIELDNAME_RECALL) = blnIsRecallable
                projectRow(Me.STR_DBFIELDNAME_CONTRACTREV) = strContractVersion

                ' The adjustment is made only in the cache; the database column keeps the
                ' unmodified value. With revision "2011", a type such as "XX 05" is shown as "XX
                ' 11". Every "05" in the string is replaced, not just the first.
                If strContractVersion = "2011" Then
                    projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE) = projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE).ToString().Replace("05", "11")
                End If

                If strContractVersion = "2016" Then
                    'When the 2016 form templates issued change the 05 to 16!
                    projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE) = projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE).ToString().Replace("05", "16")
                End If
            End If

            Return outState

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            Throw New ProjectStoreException("Error checking-in project, changes not saved.", ex)
        End Try



    End Function

    ''' <summary>
    ''' CheckInProject calls this before dumping and serialising the XML, so both the file and the
    ''' Content column carry the new time. The "s" format yields yyyy-MM-ddTHH:mm:ss in local time
    ''' with no zone.
    ''' </summary>
    Private Sub TimeStampContractLastEdited(ByVal project As CaltaDor.ProjectType)
        Dim contract As CaltaDor.ContractType

        contract = project.GetContract
        If contract.HasLastEdited Then
            contract.RemoveLastEdited()
        End If
        ' The sortable format gives the date and the time of day, independent of the current culture.
        ' Any existing LastEdited is removed first so the contract holds a single value.
        contract.AddLastEdited(New SchemaDateTime(Now.ToString("s")))
    End Sub

    '*******************************************************************************************
    '
    '   Procedure:  DumpXML
    '   Inputs:     strXML - String containing full xml
    '   Purpose:    To dump the contract xml to file for assignment
    '*******************************************************************************************
    Private Sub DumpXML(ByVal strLocation As String, ByVal strXML As String)
        ' The path is declared outside the Try so the final error message can include it; it stays
        ' empty if Combine itself fails.
        Dim strFilePath As String = ""
        Dim fwriter As StreamWriter

        Try
            strFilePath = System.IO.Path.Combine(strLocation, "JobData.xml")
            ' The output folder must already exist. Only the CAF sub folder under it is created on
            ' demand, while JobData.xml sits directly in the output folder.
            If System.IO.Directory.Exists(strLocation) = False Then
                Throw New ProjectStoreException("The output folder " & strLocation & " does not exist. Please change the output folder to a valid folder and save again. " & _
                                                "Your changes have not been saved.")
            End If
            Dim strCafFilePath As String = System.IO.Path.Combine(strLocation, Me.STR_DIRECTORY_CAF)
            If System.IO.Directory.Exists(strCafFilePath) = False Then
                Try
                    System.IO.Directory.CreateDirectory(strCafFilePath)
                Catch ex As Exception
                    Throw New ProjectStoreException("The output folder " & strCafFilePath & " could not be created. Please ensure you have permision to write to this folder " & _
                                                    "and save again. Your changes have not been saved.", ex)
                End Try
            End If

            Try
                ' An empty file is created first so that a permission problem is reported with its
                ' own message before the write is attempted.
                If Not File.Exists(strFilePath) Then
                    Dim s As FileStream = File.Create(strFilePath)
                    s.Flush()
                    s.Close()
                End If
            Catch ex As Exception
                Throw New ProjectStoreException("The file " & strFilePath & " could not be created. Please ensure you have permision to write to this folder " & _
                                "and save again. Your changes have not been saved.", ex)
            End Try

            ' This StreamWriter constructor replaces any existing contents and writes UTF-8, and
            ' WriteLine adds a trailing line break.
            fwriter = New StreamWriter(strFilePath)
            fwriter.WriteLine(strXML)

            fwriter.Flush()
            fwriter.Close()

        Catch ex As Exception
            ' Every inner failure, including the specific ProjectStoreExceptions above, is wrapped
            ' again, so callers see this message with the detail in InnerException.
            Throw New ProjectStoreException("Failed to write job data to " & strFilePath, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Collects the Content XML from the file system so that the original data can be restored.
    ''' </summary>
    Private Function ReadJobDataXML(ByVal strProjectID As String) As String
        ' The folder comes from GetProjectOutputDirectory; an empty or Nothing result returns an
        ' empty string without touching the disk.
        Dim strLocation As String = Me.GetProjectOutputDirectory(strProjectID)
        Dim strFilePath As String = ""
        Dim strTmp As String = ""

        If String.IsNullOrEmpty(strLocation) Then Return strTmp

        Try
            strFilePath = System.IO.Path.Combine(strLocation, "JobData.xml")
            If System.IO.Directory.Exists(strLocation) = False Then
                Throw New ProjectStoreException("The output folder " & strLocation & " does not exist. Please change the output folder to a valid folder and try again.")
            End If
            Try
                ' A missing JobData.xml also yields an empty string. An empty file, such as one
                ' left by XMLOutputFoldersValid, makes Load throw because it has no root element.
                If File.Exists(strFilePath) Then
                    Dim doc As XmlDocument = New XmlDocument
                    ' With no resolver, Load does not fetch external DTDs or entities referenced
                    ' by the file.
                    doc.XmlResolver = Nothing
                    doc.Load(strFilePath)
                    ' The loaded XML is wrapped in an extra element: a file holding
                    ' <Project>…</Project> becomes <_1><Project>…</Project></_1>.
                    strTmp = String.Format("<_1>{0}</_1>", doc.OuterXml.ToString)
                End If

            Catch ex As Exception
                Throw New ProjectStoreException("The file " & strFilePath & " could not be read.", ex)

            End Try

        Catch ex As Exception
            ' Read failures end up wrapped twice, once with the file message and once with this
            ' one.
            Throw New ProjectStoreException("Failed to read job data from " & strFilePath, ex)
        End Try

        Return strTmp
    End Function

    ''' <summary>
    ''' Confirms that the output folder exists and creates its CAF sub folder
    ''' and the job data file when they are missing.
    ''' </summary>
    ''' <param name="strLocation">Folder location to be checked</param>
    ''' <returns>True when the locations exist; a ProjectStoreException is thrown otherwise</returns>
    Public Function XMLOutputFoldersValid(ByVal strLocation As String) As Boolean
        Dim strFilePath As String = System.IO.Path.Combine(strLocation, "JobData.xml")

        ' It runs the same folder and file checks as DumpXML but writes no content; it never
        ' returns False, it throws instead.
        If System.IO.Directory.Exists(strLocation) = False Then
            Throw New ProjectStoreException("The output folder " & strLocation &
                                            " does not exist. Please change the output folder to a valid folder and save again. Your changes have not been saved")
        End If

        Dim strCafFilePath As String = System.IO.Path.Combine(strLocation, Me.STR_DIRECTORY_CAF)
        If System.IO.Directory.Exists(strCafFilePath) = False Then
            Try
                System.IO.Directory.CreateDirectory(strCafFilePath)
            Catch ex As Exception
                Throw New ProjectStoreException("The output folder " & strCafFilePath &
                                                " could not be created. Please ensure you have permision to write to this folder and save again. Your changes have not been saved", ex)
            End Try
        End If

        Try
            ' An existing JobData.xml is left untouched; only a missing one is created, and it is
            ' left empty.
            If Not File.Exists(strFilePath) Then
                Dim s As FileStream = File.Create(strFilePath)
                s.Flush()
                s.Close()
            End If
        Catch ex As Exception
            Throw New ProjectStoreException("The file " & strFilePath &
                            " could not be created. Please ensure you have permision to write to this folder and save again. Your changes have not been saved", ex)
        End Try

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Adds a contract form with a fixed form-of-contract type and seven form descriptions to the
    ''' passed project, changing the caller's object. It then inserts a new Projects row in its own
    ''' transaction and, after committing, adds a matching row to m_ProjectsTable. Failures roll
    ''' back and are rethrown as ProjectStoreException.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub CreateNewJob(ByVal project As CaltaDor.ProjectType)

        Dim newProjectTransaction As OleDbTransaction = Nothing
        Dim contentXML As String
        Dim projectType As Integer
        Dim contractType As String
        Dim contractRef As String
        Dim worksName As String
        Dim lastEdited As String
        Dim strOutputDir As String = ""
        Dim strContractVersion As String = String.Empty

        Try

            'Add in form of contract type MW 16 plus the forms against the project.
            Dim objContractForm As New CaltaDor.ContractFormType

            ' Every form description is built with 0 as its third argument.
            objContractForm.AddFormOfContractType(New CaltaDor.FormOfContractType("MW 16"))
            objContractForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16, STR_FORMNAME_ACA_INSTRUCTION, 0))
            objContractForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
            objContractForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MW16, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16, STR_FORMNAME_NON_COMPLETION, 0))
            objContractForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))


            ' The contract form is attached before serialisation, so the stored Content and the
            ' contract type read below both include it.
            project.GetContract.AddContractForm(objContractForm)

            newProjectTransaction = Me.OleDbConnection1.BeginTransaction

            ' Get a new project row
            Dim projTable As New DataTable()
            Dim projRow As DataRow

            With Me.ProjectAdapter
                ' Only the select and insert commands are enlisted, because this method only reads
                ' the schema and inserts one row.
                .SelectCommand.Transaction() = newProjectTransaction
                .InsertCommand.Transaction() = newProjectTransaction
                Dim projectID As String = project.GetProjectID.ToString
                .SelectCommand.Parameters(Me.STR_DBFIELDNAME_ID).Value = projectID
                ' The fill supplies the column schema for NewRow; a new row is always created
                ' whatever the fill returns, so Update issues an INSERT.
                .Fill(projTable)

                projRow = projTable.NewRow
                projRow(Me.STR_DBFIELDNAME_ID) = projectID
            End With

            ' Strip non-formcode data from the XML doc, to avoid storing legal text
            Dim newLocalXML As New CaltaDor.CaltaDorType()
            ' Like CheckInProject's demo or converted branch, Content holds a fresh document
            ' containing only a ProjectType built from this project's node.
            newLocalXML.AddProject(New CaltaDor.ProjectType(project.getDOMNode))

            contentXML = newLocalXML.getDOMNode.OuterXml
            projRow(Me.STR_DBFIELDNAME_CONTENT) = contentXML

            ' The job type follows the same precedence as CheckInProject: Demo, then Archive, then
            ' Normal.
            If project.GetContract.HasIsDemoJob AndAlso project.GetContract.GetIsDemoJob.Value Then
                projectType = CInt(JobType.Demo)
            ElseIf project.GetContract.HasIsArchivedJob AndAlso project.GetContract.GetIsArchivedJob.Value Then
                projectType = CInt(JobType.Archive)
            Else
                projectType = CInt(JobType.Normal)
            End If

            projRow(Me.STR_DBFIELDNAME_PROJECTTYPE) = projectType

            contractType = project.GetContract.GetContractForm.GetFormOfContractType.ToString
            projRow(Me.STR_DBFIELDNAME_CONTRACTTYPE) = contractType

            contractRef = project.GetContract.GetReference.ToString
            projRow(Me.STR_DBFIELDNAME_CONTRACTREF) = contractRef.ToString

            worksName = project.GetContract.GetWorks.GetCompanyName.ToString
            projRow(Me.STR_DBFIELDNAME_WORKSNAME) = worksName.ToString

            lastEdited = CStr(project.GetContract.GetLastEdited.Value)
            projRow(Me.STR_DBFIELDNAME_EDITEDDATE) = lastEdited.ToString

            ' Without an output directory the column is left unset in the database, while the
            ' cache row below receives an empty string.
            If project.HasOutputDirectory Then
                strOutputDir = project.GetOutputDirectory.ToString
                projRow(Me.STR_DBFIELDNAME_OUTPUTDIRPROJECTS) = strOutputDir.ToString
            End If

            ' A new job always starts as not recallable in both the database row and the cache
            ' row.
            projRow(Me.STR_DBFIELDNAME_RECALL) = 0


            If project.GetContract.HasContractRevision Then
                strContractVersion = project.GetContract.GetContractRevision.ToString
            Else
                strContractVersion = ""
            End If
            projRow(Me.STR_DBFIELDNAME_CONTRACTREV) = strContractVersion

            projTable.Rows.Add(projRow)

            ' Complete the project data insertion
            Me.ProjectAdapter.Update(projTable)
            ' Committing before the cache update means the database insert stands even if the
            ' in-memory row cannot be added.
            newProjectTransaction.Commit()

            ' Add contract to local cache, - it's the most recent
            Dim projectRow As DataRow = m_ProjectsTable.NewRow
            projectRow(Me.STR_DBFIELDNAME_ID) = project.GetProjectID.ToString
            projectRow(Me.STR_DBFIELDNAME_PROJECTTYPE) = projectType
            projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE) = contractType
            projectRow(Me.STR_DBFIELDNAME_CONTRACTREF) = contractRef
            projectRow(Me.STR_DBFIELDNAME_WORKSNAME) = worksName
            projectRow(Me.STR_DBFIELDNAME_EDITEDDATE) = lastEdited
            projectRow(Me.STR_DBFIELDNAME_OUTPUTDIRPROJECTS) = strOutputDir

            projectRow(Me.STR_DBFIELDNAME_RECALL) = 0
            projectRow(Me.STR_DBFIELDNAME_CONTRACTREV) = strContractVersion
            ' The cache applies the same revision-based "05" replacement as CheckInProject; the
            ' database keeps the original contract type.
            If strContractVersion = "2011" Then
                projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE) = projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE).ToString().Replace("05", "11")
            End If

            If strContractVersion = "2016" Then
                projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE) = projectRow(Me.STR_DBFIELDNAME_CONTRACTTYPE).ToString().Replace("05", "16")
            End If

            Me.m_ProjectsTable.Rows.Add(projectRow)
        Catch ex As Exception
            If newProjectTransaction IsNot Nothing Then newProjectTransaction.Rollback()
            Throw New ProjectStoreException("Error creating new job.", ex)
        End Try

    End Sub

End Class
