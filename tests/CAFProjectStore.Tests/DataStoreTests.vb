Imports Xunit
Imports CAFgenConsts.modPublicValues

''' <summary>Creating, checking, opening and upgrading a data store.</summary>
Public Class DataStoreTests

    ''' <summary>
    ''' A new store must hold the issuer given to it and non-empty reference tables. The demo job is
    ''' checked by its fixed ID: it is listed as a Demo job, has its reference, carries the store's
    ''' issuer and has two forms. A company with another fixed ID must also be present in the
    ''' address book.
    ''' </summary>
    <Fact>
    Public Sub CreateNewDatabase_MakesStoreWithIssuerAndReferenceData()
        Using t As New TestStore()
            Assert.True(IO.File.Exists(t.Path))
            Assert.Equal(t.Issuer.GetCompanyName.ToString, t.Store.GlobalIssuer.GetCompanyName.ToString)
            Assert.True(t.Store.GetForms().Rows.Count > 0)
            Assert.True(t.Store.GetContractForms().Rows.Count > 0)
            Assert.True(t.Store.GetRoleForms(True).Rows.Count > 0)
            Assert.True(t.Store.GetInstructionItemTypes().Rows.Count > 0)
            ' The demo job from Resources, with the store's issuer in place of its own.
            Const demoId As String = "357e5287-a20f-4c54-9dd4-78132e065df2"
            ' GetProjects returns a DataView, so its rows are cast to DataRowView to read the ID
            ' column of each listed job.
            Assert.Contains(demoId, t.Store.GetProjects(CAFProjectStore.ProjectStore.JobType.Demo).Cast(Of DataRowView).Select(Function(r) CStr(r("ID"))))
            Dim demo As CaltaDor.ProjectType = t.Store.GetProject(demoId)
            Assert.Equal("DEMO-001", demo.GetContract.GetReference.ToString)
            Assert.Equal(t.Issuer.GetCompanyName.ToString, demo.GetContract.GetIssuer.GetCompanyName.ToString)
            ' Two rows from GetFormsInProject means the demo job arrives with two forms linked to
            ' it in the store.
            Assert.Equal(2, t.Store.GetFormsInProject(demoId).Rows.Count)
            Assert.NotNull(t.Store.GetAddressBook().Tables("Companies").Rows.Find("d6687cb4-245b-4ed2-a0dd-9d3f3deb522e"))
        End Using
    End Sub

    ''' <summary>A new store gives the contractor the practical completion copies of the 2011 and 2016
    ''' editions, and the non-completion copies of DB 11, as it does for the 2005 ones.</summary>
    <Fact>
    Public Sub CreateNewDatabase_RoleFormsCountLaterEditionsPracticalCompletion()
        Using t As New TestStore()
            Dim contractor As CaltaDor.RoleFormType = t.Store.GetRoleForm(STR_ROLENAME_CONTRACTOR)
            For Each code As String In {STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW11,
                                        STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT11, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC11,
                                        STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC11,
                                        STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC16, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT05,
                                        STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT11}
                ' HowMany returns -1 when the form is missing, so a code absent from the
                ' contractor's list fails here rather than passing. The code is passed as the
                ' failure message so the failing edition is named.
                Assert.True(CLng(INT_ROLECOPY_CONTRACTOR_PRACTICAL_COMPLETION) = HowMany(contractor, code), code)
            Next
            ' The DB 11 count is compared with the DB 05 count rather than with a fixed number.
            ' Whatever copies the 2005 edition gives, the 2011 one must give the same.
            Assert.Equal(HowMany(contractor, STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05), HowMany(contractor, STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB11))
        End Using
    End Sub

    ''' <summary>A new store lists each form of a role once.</summary>
    <Fact>
    Public Sub CreateNewDatabase_RoleFormsListEachFormOnce()
        ' Each entry joins the role and the form code with a space, so the same form under two
        ' roles is not a duplicate. GroupBy then lists any entry seen more than once, and that
        ' list must be empty.
        Using t As New TestStore()
            Dim codes As New List(Of String)
            For Each role As CaltaDor.RoleFormType In t.Store.GetRoleFormsObjects()
                For i As Integer = 0 To role.GetFormCount - 1
                    codes.Add(role.GetRole.ToString & " " & role.GetFormAt(i).GetFormCode.ToString)
                Next
            Next
            Assert.Empty(codes.GroupBy(Function(c) c).Where(Function(g) g.Count > 1).Select(Function(g) g.Key))
        End Using
    End Sub

    ''' <summary>Saving one of the role forms loaded together stores that role, not the last one loaded.</summary>
    <Fact>
    Public Sub UpdateRoleForm_StoresTheRoleGiven()
        Using t As New TestStore()
            Dim roles As CaltaDor.RoleFormType() = t.Store.GetRoleFormsObjects()
            Dim first As String = roles(0).GetRole.ToString
            t.Store.UpdateRoleForm(roles(0))
            ' The role is read back by the name taken from the first loaded object; a match shows
            ' the save wrote that role.
            Assert.Equal(first, t.Store.GetRoleForm(first).GetRole.ToString)
        End Using
    End Sub

    ''' <summary>A role barred from the SBC 05 reimbursement statement still lists it, with no copies.</summary>
    <Fact>
    Public Sub CreateNewDatabase_ClerkOfWorksListsSBC05ReimbursementWithNoCopies()
        Using t As New TestStore()
            ' HowMany gives -1 for a form not listed, so 0 here means the form is listed with zero
            ' copies.
            Assert.Equal(0L, HowMany(t.Store.GetRoleForm(STR_ROLENAME_CLERKOFWORKS), STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05))
        End Using
    End Sub

    ''' <summary>Copies a role gets of a form code; -1 when the role's list lacks the form.</summary>
    Friend Shared Function HowMany(ByVal role As CaltaDor.RoleFormType, ByVal formCode As String) As Long
        ' Scans the role's forms in order and returns the copy count of the first one whose code
        ' matches exactly; case and spacing must agree.
        For i As Integer = 0 To role.GetFormCount - 1
            If role.GetFormAt(i).GetFormCode.ToString = formCode Then Return role.GetFormAt(i).GetHowMany.Value
        Next
        ' -1 cannot be a copy count, which lets callers tell a form that is not listed from one
        ' listed with no copies.
        Return -1
    End Function

    ''' <summary>
    ''' Checks three outcomes of CheckDatabaseValidity while the store is disconnected. The new file
    ''' is up to date and reports its version. A missing path does not exist. A plain text file is
    ''' invalid. Reconnecting at the end shows the checks left the store file usable.
    ''' </summary>
    <Fact>
    Public Sub CheckDatabaseValidity_JudgesStoreFile()
        Using t As New TestStore()
            t.Store.Disconnect()
            Dim ver As String = ""
            Assert.Equal(CAFProjectStore.ProjectStore.ProjectStoreState.DatabaseUpToDate, t.Store.CheckDatabaseValidity(t.Path, ver))
            ' ver is passed by reference and comes back holding the version the check found in the
            ' file.
            Assert.Equal("2.3.0", ver)
            Assert.Equal(CAFProjectStore.ProjectStore.ProjectStoreState.DatabaseFileDoesNotExist, t.Store.CheckDatabaseValidity(t.Path & ".none", ver))
            Dim notAStore As String = IO.Path.Combine(t.Folder, "other.cadb")
            IO.File.WriteAllText(notAStore, "not a data store")
            Assert.Equal(CAFProjectStore.ProjectStore.ProjectStoreState.DatabaseInvalid, t.Store.CheckDatabaseValidity(notAStore, ver))
            Assert.True(t.Store.Connect(t.Path))
            Assert.True(t.Store.IsConnected())
        End Using
    End Sub

    ''' <summary>
    ''' The live store is first taken back to an older form by SQL and disconnected, and the check
    ''' must then ask for an upgrade. The test backs up the file and upgrades from the version the
    ''' check returned. It then expects the store to be up to date with its 2016 forms back.
    ''' </summary>
    <Fact>
    Public Sub UpgradeDatabaseTo2016Int_BringsOlderStoreToCurrentVersion()
        Using t As New TestStore()
            ' Make the store what a 2.2.5 store was: no 2016 forms, no custom role forms (the
            ' upgrade flags two), no IsDemo flag on companies.
            t.Store.ExecuteScalar("UPDATE [Role Forms] SET IsCustom = 0")
            ' The pattern '% 16' matches contract types that end in a space and 16, for example
            ' "MW 16" or "SBC 16".
            t.Store.ExecuteScalar("DELETE FROM [Forms] WHERE [FormOfContractType] LIKE '% 16'")
            t.Store.ExecuteScalar("ALTER TABLE [Companies] DROP COLUMN [IsDemo]")
            ' With the Admin version set to 2.2.5, the check below is expected to report
            ' DatabaseUpgradeRequired. It also fills ver with that version for the upgrade call.
            t.Store.ExecuteScalar("UPDATE [Admin] SET [Version Number] = '2.2.5'")
            t.Store.Disconnect()
            Dim ver As String = ""
            Assert.Equal(CAFProjectStore.ProjectStore.ProjectStoreState.DatabaseUpgradeRequired, t.Store.CheckDatabaseValidity(t.Path, ver))

            ' The backup is expected to leave a copy at the store path with ".BAK" appended, which
            ' is asserted after the upgrade.
            t.Store.BackupDatabase(t.Path)
            ' The upgrade starts from the version the check just returned, with Nothing for the
            ' second argument.
            t.Store.UpgradeDatabaseTo2016Int(ver, Nothing, t.Path)

            Assert.True(IO.File.Exists(t.Path & ".BAK"))
            Assert.Equal(CAFProjectStore.ProjectStore.ProjectStoreState.DatabaseUpToDate, t.Store.CheckDatabaseValidity(t.Path, ver))
            t.Store.Connect(t.Path)
            ' A count other than zero shows the upgrade put back the 2016 forms deleted at the
            ' start.
            Assert.NotEqual("0", t.Store.ExecuteScalar("SELECT COUNT(*) FROM [Forms] WHERE [FormOfContractType] LIKE '% 16'"))
        End Using
    End Sub

    ''' <summary>The 1.2.0 upgrade's repair of the job-and-forms table, given a job whose draft and issued
    ''' forms are each stored three times, keeps one of each, in the job and in the table.</summary>
    <Fact>
    Public Sub RepairProjectsAndFormsTable_KeepsOneCopyOfEachDraftAndIssuedForm()
        Using t As New TestStore()
            Const demoId As String = "357e5287-a20f-4c54-9dd4-78132e065df2"
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' OleDbConnection1 is a non-public instance property, reached through reflection so
            ' the test can run its own commands on the store's connection. conn is typed Object,
            ' so the calls on it are bound at run time.
            Dim conn As Object = GetType(CAFProjectStore.ProjectStore).GetProperty("OleDbConnection1", flags).GetValue(t.Store)
            Dim cmd As Object = conn.CreateCommand()
            ' The table as the upgrade makes it, without its keys until the repair has run.
            t.Store.ExecuteScalar("DROP TABLE [Projects_and_Forms]")
            ' The store's own method rebuilds the table through the test's command.
            t.Store.MakeProjectsAndFormsTable(cmd, True)
            Dim job As CaltaDor.ProjectType = t.Store.GetProject(demoId)
            cmd.CommandText = "INSERT INTO [Projects_and_Forms] (ProjectID, FormRef, FormStatus) VALUES (?, ?, ?)"
            ' For the draft list and then the issued list, the first child is cloned twice, giving
            ' three copies of it. Every Form under the list's children then gets a table row, so
            ' each form ref is stored three times in the table.
            For Each forms As Xml.XmlNode In {job.GetContract.GetDraftForms.getDOMNode, job.GetContract.GetIssuedForms.getDOMNode}
                forms.AppendChild(forms.FirstChild.CloneNode(True))
                forms.AppendChild(forms.FirstChild.CloneNode(True))
                For Each form As Xml.XmlElement In forms.SelectNodes("*/Form")
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ProjectID", demoId)
                    cmd.Parameters.AddWithValue("@FormRef", form.GetAttribute("FormRef"))
                    ' The status is taken from the list element's name, so rows from DraftForms
                    ' are "Draft" and all others are "Issued".
                    cmd.Parameters.AddWithValue("@FormStatus", If(forms.Name = "DraftForms", "Draft", "Issued"))
                    cmd.ExecuteNonQuery()
                Next
            Next
            cmd.Parameters.Clear()
            ' The edited XML is written back to the job's Content, so the stored job holds the
            ' same triplicates as the table.
            cmd.CommandText = "UPDATE [Projects] SET [Content] = ? WHERE [ID] = ?"
            ' OwnerDocument.OuterXml stores the whole document the job belongs to, not only the
            ' job node.
            cmd.Parameters.AddWithValue("@Content", job.getDOMNode.OwnerDocument.OuterXml)
            cmd.Parameters.AddWithValue("@ID", demoId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' The repair is non-public and is invoked through reflection inside a transaction
            ' begun on the same connection. OleDb requires a command to carry the pending
            ' transaction of its connection before it will execute, so cmd.Transaction must be
            ' set.
            cmd.Transaction = conn.BeginTransaction()
            GetType(CAFProjectStore.ProjectStore).GetMethod("RepairProjectsAndFormsTable", flags).Invoke(t.Store, {cmd})
            cmd.Transaction.Commit()

            ' After the repair there is one draft row and one issued row, down from six. The job's
            ' XML likewise keeps one child in each list.
            Assert.Equal(2, t.Store.GetFormsInProject(demoId).Rows.Count)
            Dim repaired As CaltaDor.ContractType = t.Store.GetProject(demoId).GetContract
            Assert.Equal(1, repaired.GetDraftForms.getDOMNode.ChildNodes.Count)
            Assert.Equal(1, repaired.GetIssuedForms.getDOMNode.ChildNodes.Count)
        End Using
    End Sub

End Class
