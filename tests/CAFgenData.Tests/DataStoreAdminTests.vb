Imports System.IO
Imports System.Windows.Forms
Imports Altova.Types
Imports Xunit
Imports CAFgenData
Imports CAFgenData.modDatabase

''' <summary>
''' CAFgenData over a data store made by ProjectStore: the lock listing and lock removal and the
''' compact and repair that ValraTor offers, and the company vCard sync TelmeVik does.
''' </summary>
Public Class DataStoreAdminTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, named from a new GUID, so
    ''' parallel tests never share a store file. Dispose deletes the folder.
    ''' </summary>
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "cagen-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Path As String
    ''' <summary>
    ''' m_Store is the ProjectStore side that creates jobs and takes locks, and m_Conn is a separate
    ''' CAFgenData connection to the same file for the admin routines.
    ''' </summary>
    Private ReadOnly m_Store As New CAFProjectStore.ProjectStore()
    Private ReadOnly m_Conn As New clsDatabaseConnection()

    ''' <summary>
    ''' Creates the store file with an issuer contact that has a global ID, a name and the Architect
    ''' role, then connects and loads the normal job list before any test runs.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(m_Folder)
        m_Path = Path.Combine(m_Folder, "CAFtab.cadb")
        Dim issuer As New CaltaDor.ContactType()
        issuer.AddGlobalID(New SchemaString(Guid.NewGuid().ToString()))
        issuer.AddCompanyName(New SchemaString("Test Practice"))
        issuer.AddCompanyRole(New CaltaDor.Role("Architect"))
        m_Store.CreateNewDatabase(m_Path, issuer)
        m_Store.Connect(m_Path)
        m_Store.GetProjects(CAFProjectStore.ProjectStore.JobType.Normal)
    End Sub

    ''' <summary>
    ''' Opens m_Conn with the standard connection string for the store's path. If the state is not
    ''' Connected, the test fails here instead of at a later, less clear assert.
    ''' </summary>
    Private Sub OpenAsValraTor()
        m_Conn.ConnectionString = GetStandardConnectionString(m_Path)
        m_Conn.Connect()
        Assert.Equal(clsDatabaseConnection.dbConnectionState.Connected, m_Conn.ConnectionState)
    End Sub

    ''' <summary>
    ''' Creates a job with a fresh project ID and one contract. The works contact's notes come from
    ''' the argument, which lets a test make the job as large as it needs. Returns the project ID as
    ''' text.
    ''' </summary>
    Private Function NewJobId(Optional ByVal notes As String = "") As String
        Dim p As New CaltaDor.ProjectType()
        Dim contract As New CaltaDor.ContractType2()
        Dim works As New CaltaDor.ContactType()
        p.AddProjectID(New SchemaString(Guid.NewGuid().ToString()))
        contract.AddReference(New SchemaString("R1"))
        contract.AddLastEdited(New SchemaDateTime(Now.ToLongTimeString))
        works.AddCompanyName(New SchemaString("Works"))
        works.AddNotes(New SchemaString(notes))
        contract.AddWorks(works)
        p.AddContract(contract)
        m_Store.CreateNewJob(p)
        Return p.GetProjectID.ToString
    End Function

    <Fact>
    Public Sub RecordLocks_AreListedAndRemoved()
        Dim id As String = NewJobId()
        ' The job is checked out as anna on pc1 through the store, which records the lock that the
        ' admin listing then reads.
        m_Store.CheckOutProject(id, "anna", "pc1")
        OpenAsValraTor()

        ' The listing is a VB Collection, so it is 1-based and the single lock is item 1.
        Dim locks As Microsoft.VisualBasic.Collection = GetRecordLockListing(m_Conn)
        Assert.Equal(1, locks.Count)
        Dim lock As DBLockListing = CType(locks(1), DBLockListing)
        Assert.Equal(id, lock.ID)
        Assert.Equal("anna", lock.LockedBy)
        Assert.Equal("pc1", lock.MachineID)

        ' The lock is removed by project ID over the admin connection. After that the listing is
        ' empty and another user, bob, no longer sees the job as checked out.
        DeleteLockOnProject(m_Conn, id)
        Assert.Equal(0, GetRecordLockListing(m_Conn).Count)
        Assert.False(m_Store.IsProjectCheckedOut(id, "bob"))
    End Sub

    <Fact>
    Public Sub CompactAndRepairDatabase_ReplacesStoreWithCompactedCopy()
        ' This job is kept and must still be readable from the compacted file.
        Dim id As String = NewJobId()
        ' A large job deleted leaves free space in the file for compaction to give back.
        m_Store.DeleteJob(NewJobId(New String("x"c, 200000)))
        ' The store connection is closed before the size is read and before compaction replaces
        ' the file.
        m_Store.Disconnect()
        Dim sizeBefore As Long = New FileInfo(m_Path).Length
        ' The routine reports its result in a message box; close it when it shows.
        Dim closer As New Timer() With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
        ' Source and destination are the same path, so the compacted result has to end up in place
        ' of the original file.
        CompactAndRepairDatabase(m_Path, m_Path)
        closer.Stop()

        ' No work file named after the store path with CAR appended may be left behind.
        Assert.False(File.Exists(m_Path & "CAR"))
        ' The deleted job with 200,000 characters of notes left free space, so the compacted file
        ' must be smaller. The failure message shows both sizes.
        Assert.True(New FileInfo(m_Path).Length < sizeBefore, "compacted: " & sizeBefore & " -> " & New FileInfo(m_Path).Length)
        ' Reconnecting and reading the kept job shows that its data survived compaction.
        m_Store.Connect(m_Path)
        Assert.Equal(id, m_Store.GetProject(id).GetProjectID.ToString)
    End Sub

    <Fact>
    Public Sub SetCompanyVCardDetails_AddsVCardFieldsToCompany()
        OpenAsValraTor()
        Dim company As New CaltaDor.ContactType()
        Dim id As String = Guid.NewGuid().ToString()
        company.AddGlobalID(New SchemaString(id))
        company.AddCompanyName(New SchemaString("Builders Ltd"))
        company.AddCompanyRole(New CaltaDor.Role("Contractor"))
        company.AddContactName(New SchemaString("Jo Smith"))

        ' The returned contact has vCard fields filled from the company: UID from the global ID,
        ' ORG from the name, ROLE from the role and NAME from the contact name, as the asserts
        ' below check.
        Dim card As CaltaDor.ContactType = SetCompanyVCardDetails(m_Conn, company)
        ' Saving it puts a second company beside the issuer, which is why the export below counts
        ' 2.
        m_Store.UpdateCompany(card, False)

        Assert.Equal(id, card.GetUID.ToString)
        Assert.Equal("Builders Ltd", card.GetORG.GetOrgname.ToString)
        Assert.Equal("Contractor", card.GetROLE.ToString)
        Assert.Equal("Jo Smith", card.GetNAME.ToString)
        Dim all As CaltaDor.CaltaDorType = GetAllCompaniesFromDBAsNBSVCard(m_Conn)
        Assert.Equal(2, all.GetCompanyCount)
    End Sub


    <Fact>
    Public Sub ImportOldJobToDOM_ConvertsJobWithAmountPaidAndSubContract()
        ' An old CAFgen store as frmImport opens it: an issuer and one MW 98 job, omissions 40, paid 250,
        ' with one sub-contract of 1000 plus 30 additions and no omissions.
        Dim oldPath As String = Path.Combine(m_Folder, "CAFTab.mdb")
        ' ADOX creates an empty Access file. Create returns the open connection as an Object,
        ' which is cast and closed so that clsDatabaseConnection can open the file itself.
        CType(New ADOX.Catalog().Create(GetStandardConnectionString(oldPath)), ADODB.Connection).Close()
        Dim old As New clsDatabaseConnection() With {.ConnectionString = GetStandardConnectionString(oldPath)}
        old.Connect()
        ' Column names, including [Total Ommissions], have to match what the converter queries, or
        ' the import fails on that table.
        For Each sql As String In {
            "CREATE TABLE [Job File] ([Job Reference] TEXT, [Employer] TEXT, [Contractor] TEXT, [Contract Form] TEXT, [Dummy] BIT, [Org Practical Completion] TEXT, [Ext Practical Completion] TEXT, [DLP End Date] TEXT, [Total Ommissions] CURRENCY, [Amount Paid] CURRENCY)",
            "CREATE TABLE [Contact Addresses File] ([Company Name] TEXT, [Notes] TEXT, [Form Address 1] TEXT, [Form Address 2] TEXT, [Form Address 3] TEXT, [Post Address 1] TEXT, [Post Address 2] TEXT, [Post Address 3] TEXT, [Post Address 4] TEXT, [Post Address 5] TEXT, [Post Code] TEXT, [Telephone Number] TEXT, [FAX Number] TEXT)",
            "CREATE TABLE [Contacts By Type] ([Company] TEXT, [Type] TEXT)",
            "CREATE TABLE [Company Contacts] ([Company] TEXT, [Contact] TEXT, [Position] TEXT, [Salutation] TEXT, [Title] TEXT)",
            "CREATE TABLE [Sectional Completions] ([Job Reference] TEXT)",
            "CREATE TABLE [Sub Contracts] ([Job Reference] TEXT, [Sub Contract] TEXT, [Sub Contractor Name] TEXT, [Sub Contract Works] TEXT, [Programmed Start] TEXT, [Revised Start] TEXT, [Org Pract Compl] TEXT, [Rev Pract Compl] TEXT, [Actual Completion] TEXT, [Contract Sum] CURRENCY, [Total Additions] CURRENCY, [Total Omissions] CURRENCY)",
            "CREATE TABLE [Statement of Reimbursement] ([Job Reference] TEXT, [Sub Contract] TEXT)",
            "CREATE TABLE [Job Transactions] ([Form Reference] TEXT)",
            "CREATE TABLE [CAFgen Form Types] ([Form Reference] TEXT, [Description] TEXT)",
            "CREATE TABLE [Extension of time] ([Job Reference] TEXT)",
            "CREATE TABLE [Interim/Progress Payment] ([Job Reference] TEXT)",
            "INSERT INTO [Sub Contracts] ([Job Reference], [Sub Contract], [Sub Contract Works], [Contract Sum], [Total Additions]) VALUES ('J1', 'S1', 'Roofing', 1000, 30)",
            "INSERT INTO [Contact Addresses File] ([Company Name]) VALUES ('Old Practice')",
            "INSERT INTO [Contacts By Type] VALUES ('Old Practice', 'issuer')",
            "INSERT INTO [Job File] VALUES ('J1', NULL, NULL, 'MW 98', 0, NULL, NULL, NULL, 40, 250)",
            "INSERT INTO [Job File] VALUES ('J2', NULL, NULL, 'JCT 98', 0, NULL, NULL, NULL, NULL, NULL)"}
            old.Execute(sql, False)
        Next

        Dim ok As Boolean
        ' J1 converts and ok comes back True. The returned DOM is checked only at the end, after
        ' the old connection is closed.
        Dim dom As CaltaDor.CaltaDorType = modConvert.ImportOldJobToDOM(old, m_Store, New modConvert.OldDBJobListing With {.Reference = "J1"}, ok)
        ' A job whose completion date revisions (JCT) or extensions of time (MW) can't be read, the
        ' store having no such table, is reported, not imported without them.
        Assert.Throws(Of Exception)(Sub() modConvert.ImportOldJobToDOM(old, m_Store, New modConvert.OldDBJobListing With {.Reference = "J2"}, False))
        ' Even though J1 has already converted once, dropping [Extension of time] makes a second
        ' import of J1 throw, which shows that the MW path reads that table.
        old.Execute("DROP TABLE [Extension of time]", False)
        Assert.Throws(Of Exception)(Sub() modConvert.ImportOldJobToDOM(old, m_Store, New modConvert.OldDBJobListing With {.Reference = "J1"}, False))
        ' So is a job (MW) whose progress payments can't be read.
        old.Execute("CREATE TABLE [Extension of time] ([Job Reference] TEXT)", False)
        old.Execute("DROP TABLE [Interim/Progress Payment]", False)
        ' With the extension table back and the progress payment table dropped, J1 fails again.
        Assert.Throws(Of Exception)(Sub() modConvert.ImportOldJobToDOM(old, m_Store, New modConvert.OldDBJobListing With {.Reference = "J1"}, False))
        ' A job reference that isn't in the store is an error, not a successful conversion, and so is
        ' a role or form list whose tables the store lacks.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        ' GetProject, GetAllRoleForms and GetAllForms are private shared members of modConvert, so
        ' they are reached by reflection. ThrowsAny is used because Invoke wraps the thrown error
        ' in a TargetInvocationException.
        Assert.ThrowsAny(Of Exception)(Sub() GetType(modConvert).GetMethod("GetProject", flags).Invoke(Nothing, {old, New CaltaDor.CaltaDorType, "J9"}))
        Assert.ThrowsAny(Of Exception)(Sub() GetType(modConvert).GetMethod("GetAllRoleForms", flags).Invoke(Nothing, {old, New CaltaDor.CaltaDorType}))
        Assert.ThrowsAny(Of Exception)(Sub() GetType(modConvert).GetMethod("GetAllForms", flags).Invoke(Nothing, {old, New CaltaDor.CaltaDorType}))
        old.Disconnect()

        Assert.True(ok)
        Dim outTurn As CaltaDor.OutTurnType = dom.GetProject.GetContract.GetOutTurn
        Assert.Equal(1, outTurn.GetTotalEstimatedOmmissionsCount)
        ' The old 40 of omissions becomes a single estimated omissions entry, and the 250 paid
        ' becomes the amount certified.
        Assert.Equal(40D, outTurn.GetTotalEstimatedOmmissions.GetAmount.Value)
        Assert.Equal(250D, outTurn.GetAmountCertified.GetAmount.Value)
        Dim nsc As CaltaDor.NSCType = dom.GetProject.GetContract.GetNominatedSubContract
        Assert.Equal("S1", nsc.GetReference.Value)
        ' The contract sum of 1000 plus 30 additions gives the adjusted sum of 1030, since no
        ' omissions were recorded.
        Assert.Equal(1030D, nsc.GetAdjustedNSCSum.GetAmount.Value)
    End Sub

    ''' <summary>
    ''' Both connections are closed before the folder is deleted so that neither holds the file
    ''' open. A failed delete is ignored, so cleanup cannot fail a test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_Conn.Disconnect()
        m_Store.Disconnect()
        m_Store.Dispose()
        Try
            Directory.Delete(m_Folder, True)
        Catch
        End Try
    End Sub
End Class
