Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

''' <summary>The address book's buttons before a company is clicked, and new jobs made one after another, behind the licence check.</summary>
<Collection("frmMain")>
Public Class AddressBookAndNewJobTests

    ''' <summary>Tools > Address Book, Edit company with no row clicked: the company shown first (by name) is opened.</summary>
    <Fact>
    Public Sub AddressBook_EditCompanyWithNoRowClicked_OpensTheFirstCompany()
        Dim strStore As String = ToolsHelpTests.NewStore("Issuer Ltd")
        Using ps As ProjectStore = ToolsHelpTests.Store(strStore)
            ps.UpdateCompany(TestStore.NewCompany("Acme Ltd", STR_ROLENAME_EMPLOYER), False)
            ps.Disconnect()
        End Using
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore)
            Dim strOpened As String = Nothing, blnClicked As Boolean
            Using d As New WindowDriver(
                Function(f)
                    If f.GetType().Name = "frmEditorCompany" Then strOpened = WindowDriver.Ctl(Of TextBox)(f, "txtCompanyName").Text
                    If f.GetType().Name <> "frmAddressBook" OrElse blnClicked Then Return False
                    blnClicked = True
                    Return WindowDriver.Click(f, "Edit company")
                End Function)
                ToolsHelpTests.ClickMenu(s, "mnuToolsAddressBook2")
                Assert.True(strOpened = "Acme Ltd", strOpened & ": " & String.Join("; ", d.Seen))
            End Using
        End Using
    End Sub

    ''' <summary>File > New job, filled and saved, then File > New job again: the new job's editor is the only one shown, and it saves its own job.</summary>
    <Fact>
    Public Sub File_NewJobTwice_SecondEditorShownAndSavesItsOwnJob()
        Dim strStore As String = ToolsHelpTests.NewStore("Issuer Ltd")
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore), d As New WindowDriver(Function(f) Not f.TopLevel)
            Dim panel As Control = CType(s.Field("SplitContainer1"), SplitContainer).Panel1
            For Each strRef As String In {"J-1", "J-2"}
                ToolsHelpTests.ClickMenu(s, "mnuFileNewJob2")
                Dim ed As Control = CType(s.Field("m_frmEditorTab"), Control)
                Assert.Equal({ed}, panel.Controls.OfType(Of CAFgenEditor.frmEditorTab)().Where(Function(x) x.Visible))
                WindowDriver.Ctl(Of TextBox)(ed, "txtJobRef").Text = strRef
                For Each strPick As String In {"cmdPickEmployer", "cmdPickContractor"}
                    Dim cbo As ComboBox = WindowDriver.Ctl(Of ComboBox)(ed, strPick)
                    cbo.SelectedIndex = cbo.FindStringExact("Issuer Ltd")
                Next
                CType(ed.GetType.GetField("_tsbSave", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), ToolStripItem).PerformClick()
                StartBehindLicence.Pump(400)
            Next
            Assert.Equal({"J-1", "J-2"}, s.JobList().OrderBy(Function(x) x))
        End Using
    End Sub

End Class
