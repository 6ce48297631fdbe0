Imports System.Windows.Forms
Imports Xunit
Imports CAFgenNavigator
Imports CAFProjectStore

Public Class JobExplorerTests

    <Fact>
    Public Sub JobList_ShowsJobsByType_SelectsOne_AndRaisesJobEvents()
        Using t As New NavStore()
            Dim live As String = t.NewJob("Library").GetProjectID.ToString
            Dim demo As String = t.NewJob("Demo School", demo:=True).GetProjectID.ToString
            Dim archived As String = t.NewJob("Old Hall", archived:=True).GetProjectID.ToString
            Dim uc As ucJobExplorer = t.Show(New ucJobExplorer())
            Dim selected As New List(Of String)
            Dim contract As String = ""
            Dim raised As New List(Of String)
            AddHandler uc.SelectJob, Sub(id, title, form, recall, e)
                                         selected.Add(id)
                                         contract = form
                                     End Sub
            AddHandler uc.EditJobDetails, Sub() raised.Add("Edit")
            AddHandler uc.DeleteJob, Sub() raised.Add("Delete")
            AddHandler uc.CreateNewJob, Sub() raised.Add("New")

            ' Live jobs: setting the store lists them and selects the first (frmMain.LicensingAndDataSource.vb:501).
            uc.JobType = ProjectStore.JobType.Normal
            uc.ProjectStore = t.Store
            Assert.Equal(1, uc.NumberOfProjects)
            Assert.Equal({live}, selected)
            Assert.Equal("MW 16", contract)
            Assert.Equal("Library", uc.SelectedJobTitle)

            ' Demo and archived views, switched as SwitchToDemoJobsView does: no selection until asked.
            For Each kv In {New KeyValuePair(Of ProjectStore.JobType, String)(ProjectStore.JobType.Demo, demo),
                            New KeyValuePair(Of ProjectStore.JobType, String)(ProjectStore.JobType.Archive, archived)}
                uc.JobType = kv.Key
                uc.Clear()
                uc.ProjectStore(False) = t.Store
                ' The demo view also lists the demo job a new store takes in.
                Assert.Equal(If(kv.Key = ProjectStore.JobType.Demo, 2, 1), uc.NumberOfProjects)
                Assert.True(uc.SelectNextJob(kv.Value))
                Assert.Equal(kv.Value, selected.Last)
            Next
            Assert.Equal(3, selected.Count)

            NavStore.Part(Of ToolStripMenuItem)(uc, "mnuEdit").PerformClick()
            NavStore.Part(Of ToolStripMenuItem)(uc, "mnuDelete").PerformClick()
            ' New job comes from the job list's own toolbar (its buttons are made when it loads;
            ' the control never parents it, so it is put on the form here). Controls(3) is New.
            Dim tb As Control = NavStore.Part(Of Control)(uc, "TB_JobExplorerTools1")
            t.Host.Controls.Add(tb)
            Application.DoEvents()
            NavStore.Raise(tb.Controls(3), "OnClick", EventArgs.Empty)
            Assert.Equal({"Edit", "Delete", "New"}, raised)
        End Using
    End Sub

    <Fact>
    Public Sub JobList_SelectNextJobWithAnUnlistedID_SelectsTheFirstJob()
        Using t As New NavStore()
            Dim live As String = t.NewJob("Library").GetProjectID.ToString
            Dim uc As ucJobExplorer = t.Show(New ucJobExplorer())
            uc.JobType = ProjectStore.JobType.Normal
            uc.Clear()
            uc.ProjectStore(False) = t.Store
            Dim selected As New List(Of String)
            AddHandler uc.SelectJob, Sub(id, title, form, recall, e) selected.Add(id)

            ' A job ID the list does not hold (e.g. one given on the command line and since deleted).
            Assert.True(uc.SelectNextJob(Guid.NewGuid().ToString))
            Assert.Equal({live}, selected)
            Assert.Equal("Library", uc.SelectedJobTitle)
        End Using
    End Sub

End Class
