Imports System.Data
Imports CAFProjectStore
Imports CAFgenEditor

''' <summary>The job-level editors, opened in frmEditorTab as frmMain opens them.</summary>
Public Class JobEditorTests

    ''' <summary>The address book companies a job picks (frmMain's New Company saves them with UpdateCompany).</summary>
    Private Shared Function AddCompany(ByVal t As TestStore, ByVal name As String, ByVal role As String) As CaltaDor.ContactType
        Dim c As CaltaDor.ContactType = TestStore.NewCompany(name, role)
        t.Store.UpdateCompany(c, False)
        Return c
    End Function

    Private Shared Sub Pick(ByVal cbo As ComboBox, ByVal text As String)
        cbo.SelectedIndex = Enumerable.Range(0, cbo.Items.Count).First(Function(i) cbo.GetItemText(cbo.Items(i)) = text)
        Application.DoEvents()
    End Sub

    Private Shared Sub SetDate(ByVal dtp As DateTimePicker, ByVal d As Date)
        dtp.Value = d
        dtp.CustomFormat = "dd MMMM yyyy"   ' what picking a date does (CloseUp)
    End Sub

    ''' <summary>Fills in the job details a new job needs, as the user types and picks them.</summary>
    Private Shared Sub FillDetails(ByVal h As EditorHost, ByVal employer As String, ByVal contractor As String)
        h.Ctl(Of TextBox)("txtJobRef").Text = "J-100"
        h.Ctl(Of TextBox)("txtWorksShortDesc").Text = "Library extension"
        Pick(h.Ctl(Of ComboBox)("cmdPickContractForm"), "SBC")
        Pick(h.Ctl(Of ComboBox)("cboContractRevision"), "2016")
        Pick(h.Ctl(Of ComboBox)("cmdPickEmployer"), employer)
        Pick(h.Ctl(Of ComboBox)("cmdPickContractor"), contractor)
        h.Ctl(Of TextBox)("txtContractSum").Text = "250000"
        SetDate(h.Ctl(Of DateTimePicker)("cmdContractDated"), #3/1/2024#)
        SetDate(h.Ctl(Of DateTimePicker)("cmdOrigCompletionDate"), #9/30/2024#)
    End Sub

    <Fact>
    Public Sub NewJob_DetailsSavedIntoProjectAndStore()
        Using t As New TestStore()
            AddCompany(t, "Client Ltd", "Employer")
            AddCompany(t, "Builder Ltd", "Contractor")
            Dim id As String = t.NewJob("New job").GetProjectID.ToString
            Using h As New EditorHost(t, id, True)
                FillDetails(h, "Client Ltd", "Builder Ltd")
                h.ClickSave()
                Assert.Empty(h.Messages)
                Assert.Equal(1, h.Saves)
                Dim c As CaltaDor.ContractType = h.Stored().GetContract()
                Assert.Equal("J-100", c.GetReference.ToString)
                Assert.Equal("Library extension", c.GetWorks.GetCompanyName.ToString)
                Assert.Equal("SBC 16", c.GetContractForm.GetFormOfContractType.ToString)
                Assert.Equal("2016", c.GetContractRevision.ToString)
                Assert.Equal("Client Ltd", c.GetContractConditions.GetEmployer.GetCompanyName.ToString)
                Assert.Equal("Builder Ltd", c.GetContractConditions.GetContractor.GetCompanyName.ToString)
                Assert.Equal(250000D, CDec(c.GetContractConditions.GetContractSum.GetAmount.Value))
                Assert.Equal(#3/1/2024#.ToShortDateString, c.GetContractConditions.GetDated.ToString)
                Assert.Contains(id, t.Store.GetProjects(ProjectStore.JobType.Normal).Cast(Of DataRowView).Select(Function(r) CStr(r("ID"))))
            End Using
        End Using
    End Sub

End Class
