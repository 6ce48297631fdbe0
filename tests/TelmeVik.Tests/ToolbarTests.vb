Imports Altova.Types
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

''' <summary>The main toolbar and the left panel give the menus' commands, behind the licence check; a form dragged from the add-form list into the active job.</summary>
<Collection("frmMain")>
Public Class ToolbarTests

    ''' <summary>A store with one job ("REF-Hall", MW 16 unless said) holding the details frmMain asks for before forms are added.</summary>
    Friend Shared Function JobStore(Optional ByVal strContractForm As String = STR_CONTRACTFORM_MW16, Optional ByVal strRev As String = "2016", Optional ByVal decAdvancePayment As Decimal = 0D, Optional ByVal strIssuer As String = "Issuer Ltd") As String
        Dim strStore As String = ToolsHelpTests.NewStore(strIssuer)
        Using ps As ProjectStore = ToolsHelpTests.Store(strStore)
            ps.GetProjects(ProjectStore.JobType.Normal)
            Dim p As New ProjectType(), c As New ContractType2(), works As New ContactType(), cc As New ContractConditionsType()
            p.AddProjectID(New SchemaString(Guid.NewGuid.ToString))
            c.AddGUID(New SchemaString(Guid.NewGuid.ToString))
            c.AddReference(New SchemaString("REF-Hall"))
            c.AddIsJobInProgress(New SchemaBoolean(False)) : c.AddIsDemoJob(New SchemaBoolean(False))
            c.AddIsConvertedJob(New SchemaBoolean(False)) : c.AddIsArchivedJob(New SchemaBoolean(False))
            c.AddJobTeam(New JobTeamType())
            c.AddContractRevision(New SchemaString(strRev))
            c.AddLastEdited(New SchemaDateTime(Now.ToLongTimeString))
            c.AddContractForm(ps.ContractForm(strContractForm))
            For Each x In {({"Client Ltd", STR_ROLENAME_EMPLOYER}), ({"Builder Ltd", STR_ROLENAME_CONTRACTOR})}
                Dim co As New ContactType()
                co.AddGlobalID(New SchemaString(Guid.NewGuid.ToString))
                co.AddCompanyName(New SchemaString(x(0)))
                co.AddCompanyRole(New Role(x(1)))
                If x(0) = "Client Ltd" Then cc.AddEmployer(co) Else cc.AddContractor(co)
            Next
            Dim sum As New MonetaryValueType()
            sum.AddAmount(New SchemaDecimal(100000D))
            cc.AddContractSum(sum)
            If decAdvancePayment > 0 Then
                Dim ap As New MonetaryValueType()
                ap.AddAmount(New SchemaDecimal(decAdvancePayment))
                cc.AddMainContractorAdvancePayment(ap)
            End If
            cc.AddFullRetentionPercentage(New FullRetentionPercentageType("5"))
            cc.AddHalfRetention(New HalfRetentionType("2.5"))
            ' The job editor always writes Dated (empty when blank) and the job's output folder.
            cc.AddDated(New SchemaString(""))
            c.AddContractConditions(cc)
            works.AddCompanyName(New SchemaString("Hall"))
            c.AddWorks(works)
            c.AddIssuer(ps.GlobalIssuer)
            c.AddIsRecallable(New SchemaBoolean(False))
            p.AddOutputDirectory(New SchemaString(IO.Path.GetDirectoryName(strStore)))
            p.AddContract(c)
            ps.CreateNewJob(p)
            ps.Disconnect()
        End Using
        Return strStore
    End Function

    Private Shared Function Editor(ByVal s As StartBehindLicence) As CAFgenEditor.frmEditorTab
        Return CType(s.Field("m_frmEditorTab"), CAFgenEditor.frmEditorTab)
    End Function

    ''' <summary>Selects the job's row in the job list, as a click on it does.</summary>
    Friend Shared Function SelectJob(ByVal s As StartBehindLicence, ByVal strRef As String) As Control
        Dim je As Control = WindowDriver.Ctl(Of Control)(s.Main, "UcJobExplorer1")
        Dim dgv As DataGridView = WindowDriver.Ctl(Of DataGridView)(je, "dgv")
        ' A click on the row selects it (SelectNextJob), and the job list tells frmMain (SelectJob).
        CType(je, CAFgenNavigator.ucJobExplorer).SelectNextJob(CStr(dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ContractReference").Value) = strRef).Cells("ID").Value))
        StartBehindLicence.Pump(300)
        Return je
    End Function

    ''' <summary>Edit in the job list's menu opens the selected job's details (EditJobDetails); New Job on the main toolbar opens the job editor on a new job.</summary>
    <Fact>
    Public Sub JobListEdit_AndNewJobButton_OpenTheJobEditor()
        Using s As StartBehindLicence = ToolsHelpTests.Started(JobStore())
            Using d As New WindowDriver(Function(f) TypeOf f Is CAFgenEditor.frmEditorTab)
                Dim je As Control = SelectJob(s, "REF-Hall")
                CType(je.GetType().GetField("_mnuEdit", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(je), ToolStripMenuItem).PerformClick()
                StartBehindLicence.Pump(300)
                Assert.True(Editor(s).IsThisAJobEditor)
                Assert.Contains("REF-Hall Hall", s.Main.Text)
                CType(s.Field("tsbNewJob"), ToolStripButton).PerformClick()
                StartBehindLicence.Pump(300)
                Assert.True(Editor(s).IsThisAJobEditor)
                Assert.Contains("New job", s.Main.Text)
                Assert.Equal(2, CType(s.Field("ProjectStore"), ProjectStore).GetProjects(ProjectStore.JobType.Normal).Count)
            End Using
        End Using
    End Sub

    ''' <summary>A changed form open, the job list's Edit pressed and the question to save answered Cancel: the form's editor stays
    ''' the only one open, and no job details open beside it.</summary>
    <Fact>
    Public Sub JobListEdit_FormChanged_CancelKeepsTheFormOpen()
        Using s As StartBehindLicence = IssueTests.OpenJob(JobStore(STR_CONTRACTFORM_SBC16)), d As New WindowDriver(Function(f) TypeOf f Is CAFgenEditor.frmEditorTab OrElse (f.Text.StartsWith("Adding") AndAlso WindowDriver.Click(f, "OK")))
            Dim ed As Control = IssueTests.AddForm(s, "Architects/Contract Administrators Instruction")
            ed.Controls.Find("rtfAdd", True)(0).Text = "100"
            Dim je As Control = WindowDriver.Ctl(Of Control)(s.Main, "UcJobExplorer1")
            je.GetType().GetMethod("TB_JobExplorerTools1_EditClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(je, {je, EventArgs.Empty})
            StartBehindLicence.Pump(400)
            Assert.Contains("MessageBoxForm: " & ProductName, d.Seen)
            Assert.Equal({ed}, CType(s.Field("SplitContainer1"), SplitContainer).Panel1.Controls.OfType(Of CAFgenEditor.frmEditorTab)())
            Assert.Same(ed, Editor(s))
        End Using
    End Sub

    ''' <summary>A form dragged from the add-form list (ucCAF) and dropped on the active job (ucActiveJob) is added to the job as a draft; the forms list's toolbar opens and deletes it.</summary>
    <Fact>
    Public Sub FormDraggedIntoActiveJob_IsAddedAsDraft()
        Dim strStore As String = JobStore()
        Dim w As CAFgenNavigator.clsNavWrapper
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore)
            ' The draft warning (the contract form is locked by a draft) is accepted.
            Using d As New WindowDriver(Function(f) TypeOf f Is CAFgenEditor.frmEditorTab OrElse (f.Text.StartsWith("Adding Interim") AndAlso WindowDriver.Click(f, "OK")))
                ' A double click on the job in the job list shows its forms (ShowAllForms) and the add-form list.
                Dim je As CAFgenNavigator.ucJobExplorer = CType(SelectJob(s, "REF-Hall"), CAFgenNavigator.ucJobExplorer)
                je.dgv_DoubleClick(je, New DataGridViewCellEventArgs(0, 0))
                StartBehindLicence.Pump(300)
                Dim cdgv As DataGridView = WindowDriver.Ctl(Of DataGridView)(WindowDriver.Ctl(Of Control)(s.Main, "UcCAF1"), "dgv")
                Dim row As DataGridViewRow = cdgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(3).Value) = "Interim Certificate")
                ' What ucCAF's drag carries (its dgv MouseMove), dropped as Windows Forms hands it to ucActiveJob's grid.
                w = New CAFgenNavigator.clsNavWrapper With {.FormCode = CStr(row.Cells(5).Value), .FormTitle = CStr(row.Cells(3).Value), .ContractRev = "2016"}
                Dim aj As Control = WindowDriver.Ctl(Of Control)(s.Main, "UcActiveJob1")
                Dim e As New DragEventArgs(New DataObject(w), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                aj.GetType().GetMethod("dgv_DragEnter", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(aj, {aj, e})
                aj.GetType().GetMethod("dgv_DragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(aj, {aj, e})
                StartBehindLicence.Pump(500)
            End Using
            Dim strID As String = CType(s.Field("m_objActiveProject"), ProjectType).GetProjectID.ToString
            Using ps As ProjectStore = ToolsHelpTests.Store(strStore)
                Dim drafts As FormLibType = ps.GetProject(strID).GetContract.GetDraftForms
                Assert.Equal(1, drafts.GetInterimCertificateCount)
                Assert.Equal(w.FormCode, drafts.GetInterimCertificate.GetForm.GetFormCode.ToString)
                ps.Disconnect()
            End Using
            ' The forms list's own toolbar: Edit opens the selected draft, Delete removes it (the question answered Yes).
            Dim forms As Object = s.Field("UcActiveJob1")
            Dim tools As Object = forms.GetType().GetProperty("TB_ActiveJobTools1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(forms)
            Using d As New WindowDriver(Function(f) TypeOf f Is CAFgenEditor.frmEditorTab OrElse WindowDriver.Click(f, "Yes") OrElse WindowDriver.Click(f, "OK"))
                CType(s.Field("mnuJobCloseForm2"), ToolStripItem).PerformClick()
                Assert.Null(Editor(s))
                For Each b As String In {"m_btnEditButton_Pressed", "m_btnDeleteButton_Pressed"}
                    tools.GetType().GetMethod(b, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tools, {Nothing})
                    StartBehindLicence.Pump(500)
                    If b.Contains("Edit") Then Assert.NotNull(Editor(s))
                Next
            End Using
            Using ps As ProjectStore = ToolsHelpTests.Store(strStore)
                Assert.Equal(0, ps.GetProject(strID).GetContract.GetDraftForms.GetInterimCertificateCount)
                ps.Disconnect()
            End Using
        End Using
    End Sub

End Class
