Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

''' <summary>The program's start: the licence check, and behind it the data store and the job list.</summary>
<Collection("frmMain")>
Public Class StartTests

    ''' <summary>No licence here: IsLicensed opens the licence wizard; Cancel refuses, and the main window stays closed.</summary>
    <Fact>
    Public Sub WithoutLicence_WizardCancelled_ProgramIsRefused()
        Using s As New StartBehindLicence(Nothing)
            Using d As New WindowDriver(Function(f) False)
                Assert.True(CBool(s.Call("InitializeCustom")))
                Assert.False(CBool(s.Field("m_bLicensed")))
                Assert.Contains(d.Seen, Function(x) x.StartsWith("frmLicenceWizard"))
                Assert.False(s.Main.Visible)
            End Using
        End Using
    End Sub

    ''' <summary>First run: the data store wizard makes a new store with the issuer, and the job list shows (the shipped demo job under demo jobs).</summary>
    <Fact>
    Public Sub FirstRun_SetupWizardMakesStore_JobListShows()
        Using s As New StartBehindLicence(Nothing)
            Dim wizard As Func(Of Form, Boolean) =
                Function(f)
                    If WindowDriver.AnswerFolderBrowser(f, s.Folder) Then Return True
                    If f.GetType().Name <> "frmSetupDBWiz" Then Return False
                    Dim page As String = WindowDriver.Ctl(Of ActiproSoftware.Wizard.Wizard)(f, "Wizard1").SelectedPage.Name
                    If page = "WizardPage1" Then
                        WindowDriver.Ctl(Of RadioButton)(f, "radNew").Checked = True
                        Return WindowDriver.Click(f, "Next >")
                    ElseIf page = "WizardPage2" Then
                        If WindowDriver.Ctl(Of TextBox)(f, "txtLocation").Text = "" Then
                            WindowDriver.Ctl(Of Button)(f, "cmdBrowse").PerformClick()
                            Return True
                        End If
                        Return WindowDriver.Click(f, "Next >")
                    End If
                    WindowDriver.Ctl(Of TextBox)(f, "txtCompanyName").Text = "Issuer Ltd"
                    Return WindowDriver.Click(f, "Finish")
                End Function
            Using d As New WindowDriver(wizard)
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                Console.WriteLine("SEEN " & String.Join("; ", d.Seen))
            End Using
            Dim strStore As String = IO.Path.Combine(s.Folder, "CAFtab.cadb")
            Assert.True(IO.File.Exists(strStore))
            Assert.Equal(strStore, DataSourceLocation.Replace("\", "/"))
            Assert.True(s.Main.Visible)
            Assert.Empty(s.JobList())
            Using ps As New ProjectStore
                ps.Connect(strStore)
                Assert.Equal("Issuer Ltd", ps.GlobalIssuer.GetCompanyName.ToString)
                ps.Disconnect()
            End Using
            CType(s.Field("mnuViewShowDemoJobs2"), ToolStripMenuItem).PerformClick()
            Assert.NotEmpty(s.JobList())
        End Using
    End Sub

    ''' <summary>A store set from an earlier run is opened, and a job made in it shows in the job list.</summary>
    <Fact>
    Public Sub SavedStore_IsOpened_JobShows()
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelmeVik.Tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Dim strStore As String = IO.Path.Combine(strDir, "CAFtab.cadb")
        Dim objIssuer As New CaltaDor.ContactType
        objIssuer.AddGlobalID(New Altova.Types.SchemaString(Guid.NewGuid.ToString))
        objIssuer.AddCompanyRole(New CaltaDor.Role(STR_ROLENAME_ISSUER))
        objIssuer.AddCompanyName(New Altova.Types.SchemaString("Issuer Ltd"))
        DataSourceLocation = strStore
        Using ps As New ProjectStore
            Assert.True(ps.CreateNewDatabase(strStore, objIssuer))
            ps.Connect(strStore)
            ps.GetProjects(ProjectStore.JobType.Normal)
            Dim objProject As New CaltaDor.ProjectType
            Dim objContract As New CaltaDor.ContractType2
            Dim objWorks As New CaltaDor.ContactType
            objProject.AddProjectID(New Altova.Types.SchemaString(Guid.NewGuid.ToString))
            objContract.AddGUID(New Altova.Types.SchemaString(Guid.NewGuid.ToString))
            objContract.AddReference(New Altova.Types.SchemaString("JOB-7"))
            objContract.AddIsDemoJob(New Altova.Types.SchemaBoolean(False))
            objContract.AddIsArchivedJob(New Altova.Types.SchemaBoolean(False))
            objContract.AddLastEdited(New Altova.Types.SchemaDateTime(Now.ToLongTimeString))
            objWorks.AddCompanyName(New Altova.Types.SchemaString("Works"))
            objContract.AddWorks(objWorks)
            objProject.AddContract(objContract)
            ps.CreateNewJob(objProject)
            ps.Disconnect()
        End Using
        Using s As New StartBehindLicence(strStore)
            Using d As New WindowDriver(Function(f) False)
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                Assert.DoesNotContain(d.Seen, Function(x) x.StartsWith("frmSetupDBWiz"))
            End Using
            Assert.True(s.Main.Visible)
            Assert.Equal({"JOB-7"}, s.JobList())
        End Using
        IO.Directory.Delete(strDir, True)
    End Sub

End Class
