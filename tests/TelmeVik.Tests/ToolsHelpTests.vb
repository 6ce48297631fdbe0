Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

''' <summary>The Tools and Help menus of the main window, behind the licence check: each item clicked, its dialog answered on a timer.</summary>
<Collection("frmMain")>
Public Class ToolsHelpTests

    ''' <summary>A data store with its issuer in a folder of its own, as the set-up wizard makes it.</summary>
    Friend Shared Function NewStore(ByVal strIssuer As String) As String
        ' Each store gets its own folder named by a new GUID in "N" form, so no two tests share a
        ' store file or a folder.
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelmeVik.Tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Dim strStore As String = IO.Path.Combine(strDir, "CAFtab.cadb")
        ' The issuer gets a new global ID, the issuer role, the given name and the CA flag, with
        ' the crest not hidden; the Options test expects that flag to read True after OK, so it
        ' starts False here.
        Dim objIssuer As New CaltaDor.ContactType
        objIssuer.AddGlobalID(New Altova.Types.SchemaString(Guid.NewGuid.ToString))
        objIssuer.AddCompanyRole(New CaltaDor.Role(STR_ROLENAME_ISSUER))
        objIssuer.AddCompanyName(New Altova.Types.SchemaString(strIssuer))
        objIssuer.AddIsRIBACrestHidden(New Altova.Types.SchemaBoolean(False))
        objIssuer.AddIsCA(New Altova.Types.SchemaBoolean(True))
        ' The ProjectStore is disposed straight after creation, and callers reopen the file
        ' through Store or the program's start; a False from CreateNewDatabase fails the test at
        ' once.
        Using ps As New ProjectStore
            Assert.True(ps.CreateNewDatabase(strStore, objIssuer))
        End Using
        Return strStore
    End Function

    Friend Shared Function Started(ByVal strStore As String) As StartBehindLicence
        Dim s As New StartBehindLicence(strStore)
        ' The handler returns False for every window, so this driver acts on nothing; its Seen
        ' list is joined into the assertion message, so a failed start shows which windows came
        ' up.
        Using d As New WindowDriver(Function(f) False)
            Assert.True(s.RunStart(), String.Join("; ", d.Seen))
        End Using
        Return s
    End Function

    ''' <summary>
    ''' The menu item is looked up by its field name on the started window and clicked, then
    ''' messages are pumped for 300 ms so the dialog it opens can be answered before the caller
    ''' asserts.
    ''' </summary>
    Friend Shared Sub ClickMenu(ByVal s As StartBehindLicence, ByVal strItem As String)
        CType(s.Field(strItem), ToolStripMenuItem).PerformClick()
        StartBehindLicence.Pump(300)
    End Sub

    ''' <summary>The text of a message box (Mono's message box form keeps it in a field).</summary>
    Friend Shared Function MessageText(ByVal f As Form) As String
        ' Every non-public instance field of type String on the form's type is read and joined
        ' with spaces, so strings other than the message can appear in the result.
        Return String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f))))
    End Function

    ''' <summary>
    ''' Opens a separate connection to the store file so that a test can read back what the program
    ''' saved; callers Disconnect before the Using block disposes it.
    ''' </summary>
    Friend Shared Function Store(ByVal strStore As String) As ProjectStore
        Dim ps As New ProjectStore
        ps.Connect(strStore)
        Return ps
    End Function

    ''' <summary>Tools > Options: currency, serial prefix, output folder, logo and status bar are saved on OK.</summary>
    <Fact>
    Public Sub Options_SavesCurrencyPrefixOutputFolderLogoAndDisplay()
        Dim strStore As String = NewStore("Issuer Ltd")
        Using s As StartBehindLicence = Started(strStore)
            Dim strOut As String = IO.Path.Combine(s.Folder, "out")
            IO.Directory.CreateDirectory(strOut)
            ' The handler sets this to the currency text it picked, because the list's entries
            ' come from the program and aren't known here.
            Dim strCurrency As String = Nothing
            Using d As New WindowDriver(
                Function(f)
                    ' The folder browser opened by cmdOutputDirectory is answered with strOut, and
                    ' any window that isn't the options dialog is left alone.
                    If WindowDriver.AnswerFolderBrowser(f, strOut) Then Return True
                    If f.GetType().Name <> "frmOptions" Then Return False
                    Dim cbo As ComboBox = WindowDriver.Ctl(Of ComboBox)(f, "cboCurrency")
                    ' Picks the last currency in the list, whatever it is, and keeps its text for
                    ' the check after OK.
                    cbo.SelectedIndex = cbo.Items.Count - 1
                    strCurrency = cbo.Text
                    WindowDriver.Ctl(Of TextBox)(f, "txtSerialNumberPrefix").Text = "TV"
                    WindowDriver.Ctl(Of RadioButton)(f, "rdbLogoNoDisplay").Checked = True
                    WindowDriver.Ctl(Of CheckBox)(f, "chkDisplayStatusBar").Checked = False
                    ' OK is pressed only once the output folder box starts with strOut; before
                    ' that the "..." button is clicked and the handler returns True without
                    ' pressing OK.
                    If WindowDriver.Ctl(Of TextBox)(f, "txtOutputDirectory").Text = "" OrElse Not WindowDriver.Ctl(Of TextBox)(f, "txtOutputDirectory").Text.StartsWith(strOut) Then
                        WindowDriver.Ctl(Of Button)(f, "cmdOutputDirectory").PerformClick()
                        Return True
                    End If
                    Return WindowDriver.Click(f, "OK")
                End Function)
                ClickMenu(s, "mnuToolsOptions2")
                Assert.Contains(d.Seen, Function(x) x.StartsWith("frmOptions"))
            End Using
            ' Clearing chkDisplayStatusBar must hide the running window's status bar, not only
            ' change the saved setting.
            Assert.False(CType(s.Field("stbMain2"), Control).Visible)
            Using ps As ProjectStore = Store(strStore)
                ' The expected currency goes through the same GetCurrencyText conversion as the
                ' list text the handler picked.
                Assert.Equal(GetCurrencyText(strCurrency), ps.GetDefaultCurrency)
                Assert.Equal("TV", ps.GetSerialNumPrefix)
                ' The output folder comes back with a trailing backslash, so one is appended to
                ' strOut before comparing.
                Assert.Equal(strOut & "\", ps.GetDefaultOutputDirectory)
                ' Choosing rdbLogoNoDisplay is saved as the issuer's crest-hidden flag, which
                ' NewStore set to False.
                Assert.True(ps.GlobalIssuer.GetIsRIBACrestHidden.Value)
                ps.Disconnect()
            End Using
        End Using
    End Sub

    ''' <summary>Tools > Options: Cancel and the three "..." buttons lie inside the dialog as laid out here; Cancel closes it.</summary>
    <Fact>
    Public Sub Options_ButtonsInsideDialog_CancelCloses()
        Using s As StartBehindLicence = Started(NewStore("Issuer Ltd"))
            ' Holds "button in container" for each level where a button, or one of the containers
            ' holding it, goes past its parent's client area.
            Dim lstOutside As New List(Of String)
            Using d As New WindowDriver(
                Function(f)
                    If f.GetType().Name <> "frmOptions" Then Return False
                    For Each strName As String In {"cmdCancel", "cmdStoreLocation", "cmdOutputDirectory", "cmdBrowse"}
                        Dim c As Control = WindowDriver.Ctl(Of Control)(f, strName)
                        ' Climbs from the button through each container up to the form, so a
                        ' button clipped by a panel or group box is caught even when that box
                        ' itself fits the form.
                        Do While c IsNot f
                            If c.Right > c.Parent.ClientSize.Width OrElse c.Bottom > c.Parent.ClientSize.Height Then lstOutside.Add(strName & " in " & c.Parent.Name)
                            c = c.Parent
                        Loop
                    Next
                    Return WindowDriver.Click(f, "Cancel")
                End Function)
                ClickMenu(s, "mnuToolsOptions2")
                Assert.Contains(d.Seen, Function(x) x.StartsWith("frmOptions"))
            End Using
            Assert.Empty(lstOutside)
            ' After Cancel, no frmOptions may remain among the application's open forms.
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) f.GetType().Name = "frmOptions")
        End Using
    End Sub

    ''' <summary>Tools > Options, data store: browsing to another store switches the program to it.</summary>
    <Fact>
    Public Sub Options_ChangeDataStore_OpensTheOtherStore()
        Dim strStore As String = NewStore("Issuer Ltd")
        ' The second store has a different issuer name, so the switch can be seen in the issuer
        ' the program then holds.
        Dim strOther As String = NewStore("Other Issuer Ltd")
        Using s As StartBehindLicence = Started(strStore)
            Using d As New WindowDriver(
                Function(f)
                    ' A file dialog is recognised by a non-public "owner" field holding an
                    ' OpenFileDialog; for forms without that field the null-conditional gives
                    ' Nothing, and the handler goes on to the options checks.
                    Dim ofd As OpenFileDialog = TryCast(f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f), OpenFileDialog)
                    If ofd IsNot Nothing Then
                        ' The file name combo box is a private field of FileDialog, reached
                        ' through reflection so the other store's path can be typed into it.
                        Dim cbo As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ofd), ComboBox)
                        ' The dialog's own accept button takes what is typed in its file name box.
                        cbo.Text = strOther
                        f.AcceptButton.PerformClick()
                        Return True
                    End If
                    If f.GetType().Name <> "frmOptions" Then Return False
                    ' Until the store location box shows strOther the handler opens the browse
                    ' dialog; once it does, OK is pressed.
                    If WindowDriver.Ctl(Of TextBox)(f, "txtStoreLocation").Text <> strOther Then
                        WindowDriver.Ctl(Of Button)(f, "cmdStoreLocation").PerformClick()
                        Return True
                    End If
                    Return WindowDriver.Click(f, "OK")
                End Function)
                ClickMenu(s, "mnuToolsOptions2")
                ' The message about a missing valid store file must not appear, which shows that
                ' strOther was accepted as a store.
                Assert.DoesNotContain(d.Seen, Function(x) x.Contains("valid 'CAFtab.cadb'"))
            End Using
            ' Both the saved data source path and the issuer of the window's own ProjectStore must
            ' now belong to the other store.
            Assert.Equal(strOther, DataSourceLocation)
            Assert.Equal("Other Issuer Ltd", CType(s.Field("ProjectStore"), ProjectStore).GlobalIssuer.GetCompanyName.ToString)
        End Using
    End Sub

    ''' <summary>Tools > Address Book: a new company is added, renamed with Edit, then deleted (after the question).</summary>
    <Fact>
    Public Sub AddressBook_NewEditDeleteCompany()
        Dim strStore As String = NewStore("Issuer Ltd")
        ' strStep moves through new, edit, delete and done; each time the address book comes up,
        ' the handler acts on the current step.
        Dim strStep As String = "new"
        Using s As StartBehindLicence = Started(strStore)
            ' Makes the first data row with a cell equal to strName the grid's current row,
            ' reading a Nothing cell as empty text; it returns False when no row matches, and the
            ' handler then closes the book.
            Dim select_ As Func(Of Form, String, Boolean) =
                Function(f, strName)
                    Dim grid As Xceed.Grid.GridControl = WindowDriver.Ctl(Of Xceed.Grid.GridControl)(f, "GridControl1")
                    For Each r As Xceed.Grid.DataRow In grid.DataRows
                        If r.Cells.Cast(Of Xceed.Grid.Cell).Any(Function(c) CStr(If(c.Value, "")) = strName) Then grid.CurrentRow = r : Return True
                    Next
                    Return False
                End Function
            Using d As New WindowDriver(
                Function(f)
                    Select Case f.GetType().Name
                        Case "frmAddressBook"
                            ' A matched step opens the company editor or a question, and the
                            ' editor advances strStep, so the next time the address book comes up
                            ' it takes the following action.
                            If strStep = "new" Then Return WindowDriver.Click(f, "New company")
                            If strStep = "edit" AndAlso select_(f, "Acme Ltd") Then Return WindowDriver.Click(f, "Edit company")
                            If strStep = "delete" AndAlso select_(f, "Acme Two Ltd") Then Return WindowDriver.Click(f, "Delete company")
                            Return WindowDriver.Click(f, "Close")
                        Case "frmEditorCompany"
                            ' A new company is named "Acme Ltd", and the edit renames it "Acme Two
                            ' Ltd", the name the delete step then selects.
                            WindowDriver.Ctl(Of TextBox)(f, "txtCompanyName").Text = If(strStep = "new", "Acme Ltd", "Acme Two Ltd")
                            strStep = If(strStep = "new", "edit", "delete")
                            WindowDriver.Ctl(Of Button)(f, "cmdSaveClose").PerformClick()
                            Return True
                    End Select
                    ' The delete question is a message box captioned with ProductName; it is
                    ' answered OK only during the delete step, which then becomes done.
                    If f.Text = ProductName AndAlso strStep = "delete" Then strStep = "done" : Return WindowDriver.Click(f, "OK")
                    Return False
                End Function)
                ClickMenu(s, "mnuToolsAddressBook2")
                ' The failure message gives the step reached and the windows seen, showing where
                ' the sequence stopped.
                Assert.True(strStep = "done", strStep & ": " & String.Join("; ", d.Seen))
            End Using
            Using ps As ProjectStore = Store(strStore)
                ' Every cell of every address book table is flattened to text, with DBNull as
                ' empty, so names can be checked without knowing the columns.
                Dim names = ps.GetAddressBook.Tables.Cast(Of DataTable).SelectMany(Function(t) t.Rows.Cast(Of DataRow)).SelectMany(Function(r) r.ItemArray).Select(Function(v) If(IsDBNull(v), "", CStr(v))).ToList()
                Assert.DoesNotContain("Acme Ltd", names)
                Assert.DoesNotContain("Acme Two Ltd", names)
                ' The issuer company that NewStore made must survive the delete.
                Assert.Contains("Issuer Ltd", names)
                ps.Disconnect()
            End Using
        End Using
    End Sub

    ''' <summary>Tools > Instruction Types and Roles: a type and a role added and kept on OK (the open list of types follows adds and deletes); Distribution List: a count of copies kept on OK.</summary>
    <Fact>
    Public Sub InstructionTypesRolesDistributionList_ChangesKeptOnOK()
        Dim strStore As String = NewStore("Issuer Ltd")
        Using s As StartBehindLicence = Started(strStore)
            Dim strRole As String = Nothing
            ' One entry is added per add or delete: the list items that are one of the two test
            ' types, in list order, joined by commas.
            Dim colShown As New List(Of String)
            Using d As New WindowDriver(
                Function(f)
                    ' A ProductName message box gets OK only after two entries are recorded, which
                    ' makes it the question raised by deleting "Survey"; earlier boxes are left
                    ' alone.
                    If f.Text = ProductName AndAlso colShown.Count = 2 Then Return WindowDriver.Click(f, "OK")
                    Select Case f.GetType().Name
                        Case "frmInstructionItemTypes"
                            ' The open list shows a type as it is added and drops it as it is deleted (its question answered OK).
                            Dim lv As ListView = WindowDriver.Ctl(Of ListView)(f, "lvInstructionTypes")
                            ' A leading "-" marks a delete and is trimmed off before the name is
                            ' typed.
                            For Each strType As String In {"Site visit", "Survey", "-Survey"}
                                WindowDriver.Ctl(Of TextBox)(f, "txtType").Text = strType.TrimStart("-"c)
                                WindowDriver.Click(f, If(strType.StartsWith("-"), "Delete type", "Add type"))
                                colShown.Add(String.Join(",", lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).Where(Function(x) x = "Site visit" OrElse x = "Survey")))
                            Next
                            Return WindowDriver.Click(f, "OK")
                        Case "frmRoles"
                            ' The first TextBox placed directly on the form is used as the role
                            ' name box.
                            Dim txt As TextBox = f.Controls.OfType(Of TextBox).First()
                            txt.Text = "Surveyor"
                            WindowDriver.Click(f, "Add")
                            Return WindowDriver.Click(f, "OK")
                        Case "frmDistributionList"
                            Dim lvRoles As ListView = WindowDriver.Ctl(Of ListView)(f, "lvRoles")
                            ' The first role is selected, and its name is kept so that its form
                            ' list can be read back from the store afterwards.
                            lvRoles.Items(0).Selected = True
                            strRole = lvRoles.Items(0).Text
                            ' lvFormsOther is the fallback; the first list in the order below that
                            ' has items replaces it.
                            Dim lv As ListView = f.Controls.Find("lvFormsOther", True).Cast(Of ListView).First()
                            For Each name As String In {"lvFormsMW05", "lvFormsIC05", "lvFormsSBC05", "lvFormsDB2005", "lvFormsOther"}
                                Dim l As ListView = WindowDriver.Ctl(Of ListView)(f, name)
                                If l.Items.Count > 0 Then lv = l : Exit For
                            Next
                            ' Calls the form's non-public label-edit handler directly, as if item
                            ' 0 of the chosen list had been edited to "7".
                            f.GetType().GetMethod("FormList_AfterLabelEdit", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {lv, New LabelEditEventArgs(0, "7")})
                            Return WindowDriver.Click(f, "OK")
                    End Select
                    Return False
                End Function)
                ClickMenu(s, "mnuToolsInstructionTypes2")
                ClickMenu(s, "mnuToolsRoles2")
                ClickMenu(s, "mnuToolsDistributionList2")
                ' "Site visit" after the first add, both types after adding "Survey", and "Site
                ' visit" alone after the delete.
                Assert.Equal({"Site visit", "Site visit,Survey", "Site visit"}, colShown)
                ' Four windows appear: the three dialogs and the delete question.
                Assert.Equal(4, d.Seen.Count)
            End Using
            Using ps As ProjectStore = Store(strStore)
                Assert.NotNull(ps.GetInstructionItemTypes.Rows.Find("Site visit"))
                Assert.NotNull(ps.GetRoleForms(True).Rows.Find("Surveyor"))
                ' The count passes whether it is saved as element text (HowMany>7) or as an
                ' attribute (HowMany="7").
                Assert.Matches("HowMany(>|="")7", ps.GetRoleForm(strRole).getDOMNode().OuterXml)
                ps.Disconnect()
            End Using
        End Using
    End Sub

    ''' <summary>Tools > Edit Issuer Details saves the issuer; Licence Status opens the licence viewer, which says no licence store is set here.</summary>
    <Fact>
    Public Sub IssuerDetailsSaved_LicenceStatusSaysNoLicence()
        Dim strStore As String = NewStore("Issuer Ltd")
        Using s As StartBehindLicence = Started(strStore)
            ' IsLicensed makes the program's licence manager first of all; made here as it makes it.
            s.Main.GetType().GetField("m_objLicMan", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(s.Main, New LicenceManager_dotnet.clsLicenceManager(LicenceManager_dotnet.clsLicenceManager.Product.ContractAdministrator))
            Dim strMessage As String = Nothing
            Using d As New WindowDriver(
                Function(f)
                    If f.GetType().Name = "frmEditorCompany" Then
                        WindowDriver.Ctl(Of TextBox)(f, "txtCompanyName").Text = "Issuer Renamed Ltd"
                        WindowDriver.Ctl(Of Button)(f, "cmdSaveClose").PerformClick()
                        Return True
                    End If
                    ' The licence viewer's box is recognised by its caption, and its text is kept
                    ' for the check; the handler returns False for it.
                    If f.Text = "QUAVOVEX Licence Manager" Then strMessage = MessageText(f)
                    Return False
                End Function)
                ClickMenu(s, "mnuToolsEditIssuerDetails2")
                ClickMenu(s, "mnuToolsLicenceStatus2")
                Assert.Contains("valid licence", strMessage)
            End Using
            Using ps As ProjectStore = Store(strStore)
                ' A fresh connection must read back the name saved through Edit Issuer Details.
                Assert.Equal("Issuer Renamed Ltd", ps.GlobalIssuer.GetCompanyName.ToString)
                ps.Disconnect()
            End Using
        End Using
    End Sub

    ''' <summary>Help: About lists the program files; Show Start Page (no help file here: it closes itself); Help Topics (no CHM viewer here) and Send Feedback (no mail program here) do not crash.</summary>
    <Fact>
    Public Sub Help_AboutStartPageTopicsFeedback()
        Dim strStore As String = NewStore("Issuer Ltd")
        Using s As StartBehindLicence = Started(strStore)
            Dim colFiles As New List(Of String)
            ' The text of every window seen is appended here, so the feedback warning is found in
            ' whichever window shows it.
            Dim strMessage As String = ""
            Using d As New WindowDriver(
                Function(f)
                    Select Case f.GetType().Name
                        Case "frmAbout"
                            ' The list is of the files beside the running program: here that is the test runner's
                            ' folder, so a file of this program is listed as the list does it, with its icon.
                            Dim fi As New IO.FileInfo(GetType(TelmeVik.frmMain).Assembly.Location)
                            ' Invokes the form's private AddItemToListView with the assembly's
                            ' full path, its name, its last write time as text, the result of the
                            ' private GetVersionInfo for that path, and True.
                            f.GetType().GetMethod("AddItemToListView", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {fi.FullName, fi.Name, fi.LastWriteTime.ToString, f.GetType().GetMethod("GetVersionInfo", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {fi.FullName}), True})
                            For Each it As ListViewItem In WindowDriver.Ctl(Of ListView)(f, "ListView1").Items
                                colFiles.Add(it.Text & " " & it.SubItems(1).Text)
                            Next
                    End Select
                    strMessage &= MessageText(f)
                    Return False
                End Function)
                ClickMenu(s, "mnuHelpAbout2")
                ClickMenu(s, "mnuHelpShowStartUpHelpPage")
                ClickMenu(s, "mnuHelpHelpTopics2")
                ClickMenu(s, "mnuHelpFeedback2")
                ' The About list must hold exactly 13 entries, the file added above among them.
                Assert.Equal(13, colFiles.Count)
                Assert.Contains(colFiles, Function(x) x.StartsWith("TelmeVik.exe Version "))
                ' A listed file that isn't present shows "CANNOT BE FOUND" where its version would
                ' be.
                Assert.Contains(colFiles, Function(x) x = "VistaStyle.dll CANNOT BE FOUND")
                ' No mail program here: the program's warning names the failure.
                Assert.Contains("Cannot find the specified file", strMessage)
            End Using
            ' Reads the StartUpHelp item through the program's own GetRegistryItem, passing
            ' "False" as the second argument, and expects "False" after Show Start Page.
            Assert.Equal("False", s.Main.GetType().Assembly.GetType("TelmeVik.modPublicMethods").GetMethod("GetRegistryItem").Invoke(Nothing, {"StartUpHelp", "False"}))
            ' None of the four Help items may close or hide the main window.
            Assert.True(s.Main.Visible)
        End Using
    End Sub

    ''' <summary>The crash report an unhandled error shows (as HandleError makes it): View writes the report file.</summary>
    <Fact>
    Public Sub CrashReport_ViewWritesReportFile()
        Dim strFile As String = Nothing
        ' The crash form is built directly from an exception, 0 and an empty dictionary, so no
        ' main window is needed.
        Using objCrash As New TelmeVik.frmCrashReport(New InvalidOperationException("Deliberate test failure"), 0, New Dictionary(Of String, String))
            ' The report path is read from a private field before the form is shown, so the file
            ' can be checked and deleted afterwards.
            strFile = CStr(GetType(TelmeVik.frmCrashReport).GetField("m_strTempReportFile", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(objCrash))
            Using d As New WindowDriver(
                Function(f)
                    ' The handler acts only on this crash form and only while the report file does
                    ' not yet exist, so the link is clicked once.
                    If f IsNot objCrash OrElse IO.File.Exists(strFile) Then Return False
                    Dim ll As LinkLabel = WindowDriver.Ctl(Of LinkLabel)(f, "llViewData")
                    ' Raises the click through LinkLabel's protected OnLinkClicked with the
                    ' label's first link, the path a user's click takes.
                    GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ll, {New LinkLabelLinkClickedEventArgs(ll.Links(0))})
                    Return True
                End Function)
                objCrash.ShowDialog()
            End Using
        End Using
        Assert.True(IO.File.Exists(strFile))
        Dim strReport As String = IO.File.ReadAllText(strFile)
        ' The file is deleted before the content checks, so a failed assertion leaves no report
        ' behind.
        IO.File.Delete(strFile)
        Assert.Contains("Deliberate test failure", strReport)
        Assert.Contains("Application Information", strReport)
        Assert.Contains("OS Information", strReport)
    End Sub

End Class
