Imports CAFProjectStore
Imports ValraTor

''' <summary>The tools program's jobs, each tried from its window as the user does it.</summary>
Public Class ToolsTests
    Implements IDisposable

    ' The store path the program saved before the test (the tests point it at their own stores).
    Private ReadOnly m_objSavedStore As Object = SavedStore()

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so the store path read
    ''' by the field initialiser is put back after every test. This holds whatever SetSavedStore the
    ''' test called.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        SetSavedStore(m_objSavedStore)
    End Sub

    <Fact>
    Public Sub Locks_ListRemoveAndRefresh()
        ' The lock has to exist and the saved store has to be set before OpenMain, because the
        ' form lists the locks as it opens and no refresh is clicked first.
        Dim strStore As String = NewStore()
        Dim strJob As String = NewJob(strStore)
        CheckOut(strStore, strJob, "alice", "PC-ALICE")
        SetSavedStore(strStore)

        Dim f As frmMain = OpenMain()
        Dim lv As ListView = Ctl(Of ListView)(f, "lvLocks")
        Assert.Equal(1, lv.Items.Count)
        ' The row shows the job, the item type, the user and the machine that hold the lock, in
        ' that column order.
        Assert.Equal({strJob, "Project", "alice", "PC-ALICE"}, {lv.Items(0).Text, lv.Items(0).SubItems(1).Text, lv.Items(0).SubItems(2).Text, lv.Items(0).SubItems(3).Text})
        Assert.Equal(New SynoNia.ColourPalette().CAF_Gray4, lv.Items(0).SubItems(4).ForeColor)
        Assert.StartsWith("Data store version: ", Ctl(Of Label)(f, "lblLockDBVersion").Text)

        ' A lock used in the last minute asks first.
        lv.Items(0).Selected = True
        ' The answerer presses OK on the confirmation so that the removal goes ahead. Seen
        ' collects the text of each window it handled, and Assert.Single requires exactly one to
        ' have appeared.
        Using answer As New ModalAnswerer(Sub(w) ModalAnswerer.Press(w, "OK"))
            Ctl(Of Button)(f, "cmdRemoveLocks").PerformClick()
            Assert.Contains("may still be in use by PC-ALICE\alice", Assert.Single(answer.Seen))
        End Using
        ' The row disappears after the removal without any refresh click.
        Assert.Equal(0, lv.Items.Count)

        ' A second check-out is made outside the form; cmdRefreshList re-reads the store, so the
        ' new holder's lock is the only row.
        CheckOut(strStore, strJob, "bob", "PC-BOB")
        Ctl(Of Button)(f, "cmdRefreshList").PerformClick()
        Assert.Equal("bob", Assert.Single(lv.Items.Cast(Of ListViewItem)()).SubItems(2).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub CompactAndRepair_ToNewFile()
        Dim strStore As String = NewStore()
        Dim strJob As String = NewJob(strStore)
        ' The destination sits in the same folder as the store. The compacted copy lands there
        ' under this name with "CAR" appended, for example Compacted.cadbCAR.
        Dim strDest As String = IO.Path.Combine(IO.Path.GetDirectoryName(strStore), "Compacted.cadb")
        SetSavedStore(strStore)

        Dim f As frmMain = OpenMain()
        ClickTab(f, "lblCAR")
        ' The save dialog is filled in with the destination, and every other window gets OK. The
        ' expected Seen order is the save dialog first, then the completion message.
        Using answer As New ModalAnswerer(Sub(w) If w.Text = "Save As" Then ModalAnswerer.SaveAs(w, strDest) Else ModalAnswerer.Press(w, "OK"))
            Ctl(Of Button)(f, "cmdCAR").PerformClick()
            Assert.Equal({"Save As: DialogForm", CAFgenConsts.modPublicValues.ProductName & ": Compact and repair complete."}, answer.Seen)
        End Using
        f.Close()

        ' CompactAndRepairDatabase writes the compacted copy to the chosen name & "CAR".
        Using ps As New ProjectStore
            ' The copy passes the validity check as up to date and still holds the job created
            ' before compacting.
            Assert.Equal(ProjectStore.ProjectStoreState.DatabaseUpToDate, ps.CheckDatabaseValidity(strDest & "CAR", ""))
            ps.Connect(strDest & "CAR")
            Assert.NotNull(ps.GetProject(strJob))
            ps.Disconnect()
        End Using
    End Sub

    <Fact>
    Public Sub CompactAndRepair_InPlace()
        Dim strStore As String = NewStore()
        Dim strJob As String = NewJob(strStore)
        SetSavedStore(strStore)

        Dim f As frmMain = OpenMain()
        ClickTab(f, "lblCAR")
        ' With chkReplace ticked, no save dialog appears, and only the completion message is
        ' expected.
        Ctl(Of CheckBox)(f, "chkReplace").Checked = True
        Using answer As New ModalAnswerer(Sub(w) ModalAnswerer.Press(w, "OK"))
            Ctl(Of Button)(f, "cmdCAR").PerformClick()
            Assert.Equal(CAFgenConsts.modPublicValues.ProductName & ": Compact and repair complete.", Assert.Single(answer.Seen))
        End Using
        f.Close()

        ' Replacing in place leaves no "CAR" file beside the store, and the original path still
        ' opens with the job in it.
        Assert.False(IO.File.Exists(strStore & "CAR"))
        Using ps As New ProjectStore
            ps.Connect(strStore)
            Assert.NotNull(ps.GetProject(strJob))
            ps.Disconnect()
        End Using
    End Sub

    <Fact>
    Public Sub CompactAndRepair_NoStoreSet_AsksWhereToSave()
        ' With no store saved, the tool first asks where to save. Cancelling there ends the job
        ' with no further message.
        SetSavedStore(Nothing)
        Dim f As frmMain = OpenMain()
        ClickTab(f, "lblCAR")
        Using answer As New ModalAnswerer(Sub(w) ModalAnswerer.Press(w, "Cancel"))
            Ctl(Of Button)(f, "cmdCAR").PerformClick()
            Assert.Equal("Save As: DialogForm", Assert.Single(answer.Seen))
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub Licensing_ViewerSaysNoLicenceStore()
        SetSavedStore(NewStore())
        Dim f As frmMain = OpenMain()
        ClickTab(f, "lblLicensing")
        ' With no licence store set the licence manager first offers its wizard (cancelled here).
        Using answer As New ModalAnswerer(Sub(w) ModalAnswerer.Press(w, If(w.GetType.Name = "MessageBoxForm", "OK", "Cancel")))
            Ctl(Of Button)(f, "cmdLaunchLicViewer").PerformClick()
            ' Assert.Contains is used instead of Assert.Single because the wizard is seen before
            ' the message.
            Assert.Contains("QUAVOVEX Licence Manager: You must locate or set up a valid licence before you can use the licence viewer.", answer.Seen)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub LanSettings_ReadEditSave()
        ' The settings file is the XML in the Resources folder beside the program assembly. It is
        ' written before the form opens so that the LAN tab loads these values.
        Dim strFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Resources", "OfficeSettings.xml")
        Dim xs As New Xml.Serialization.XmlSerializer(GetType(OfficeSettings))
        Using w As New IO.StreamWriter(strFile)
            ' The password is stored after SimpleCrypt. The form shows it decoded in both password
            ' boxes, and applying SimpleCrypt to the saved value gives back the plain text, as the
            ' final assertion relies on.
            xs.Serialize(w, New OfficeSettings With {.UseServer = "True", .Address = "127.0.0.1", .Port = "3128",
                                                     .UseBasicAuth = "True", .UserName = "alice", .Password = frmMain.SimpleCrypt("secret")})
        End Using

        SetSavedStore(NewStore())
        Dim f As frmMain = OpenMain()
        ClickTab(f, "lblLANsettings")
        Assert.True(Ctl(Of CheckBox)(f, "chbUseProxy").Checked)
        Assert.True(Ctl(Of RadioButton)(f, "rdbBasic").Checked)
        Assert.Equal({"127.0.0.1", "3128", "alice", "secret", "secret"},
                     {"txtProxyAddress", "txtProxyPort", "txtUserName", "txtPassword1", "txtPassword2"}.Select(Function(n) Ctl(Of TextBox)(f, n).Text))

        ' Only the port and the authentication kind change. On exit UseBasicAuth is saved as
        ' "False" while the user name and password are kept.
        Ctl(Of TextBox)(f, "txtProxyPort").Text = "8080"
        Ctl(Of RadioButton)(f, "rdbIntegrated").Checked = True
        ' Any window that appears is closed, and Assert.Empty proves that exit saves without
        ' asking.
        Using answer As New ModalAnswerer(Sub(w) w.Close())
            Ctl(Of Button)(f, "cmdExit").PerformClick()
            Assert.Empty(answer.Seen)
        End Using

        Dim saved As OfficeSettings
        Using r As New IO.StreamReader(strFile)
            saved = CType(xs.Deserialize(r), OfficeSettings)
        End Using
        Assert.Equal({"True", "127.0.0.1", "8080", "False", "alice", "secret"},
                     {saved.UseServer, saved.Address, saved.Port, saved.UseBasicAuth, saved.UserName, frmMain.SimpleCrypt(saved.Password)})
    End Sub

    <Fact>
    Public Sub LanSettings_SavedWhenTheWindowIsClosed()
        SetSavedStore(NewStore())
        Dim f As frmMain = OpenMain()
        ClickTab(f, "lblLANsettings")
        Ctl(Of TextBox)(f, "txtProxyPort").Text = "8081"
        ' Closing the window, rather than clicking cmdExit, also writes the edited port to the
        ' file.
        f.Close()

        Using r As New IO.StreamReader(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Resources", "OfficeSettings.xml"))
            Assert.Equal("8081", CType(New Xml.Serialization.XmlSerializer(GetType(OfficeSettings)).Deserialize(r), OfficeSettings).Port)
        End Using
    End Sub

    <Fact>
    Public Sub LanSettings_TestConnection()
        ' The service address (My.Settings, this machine) on a free port, where the stand-in answers.
        Dim intPort As Integer = FreePort()
        ' My.Settings is reached through reflection from the program assembly, and the indexer
        ' changes the service address in memory so that the test button calls the local port.
        Dim settings As Configuration.ApplicationSettingsBase = GetType(frmMain).Assembly.GetType("ValraTor.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("ValraTor_VersionUpdateCheck_Service") = "http://127.0.0.1:" & intPort & "/Service.asmx"

        SetSavedStore(NewStore())
        Dim f As frmMain = OpenMain()
        ClickTab(f, "lblLANsettings")
        Ctl(Of CheckBox)(f, "chbUseProxy").Checked = True
        Ctl(Of TextBox)(f, "txtProxyAddress").Text = "127.0.0.1"
        Ctl(Of TextBox)(f, "txtProxyPort").Text = "3128"
        Ctl(Of RadioButton)(f, "rdbIntegrated").Checked = True
        ' VersionServer listens on the free port and serves versions.xml from beside the test
        ' assembly. The connection succeeds only while it is running.
        Using server As New VersionServer(intPort, IO.Path.Combine(IO.Path.GetDirectoryName(GetType(VersionServer).Assembly.Location), "versions.xml")),
              answer As New ModalAnswerer(Sub(w) ModalAnswerer.Press(w, "OK"))
            Ctl(Of Button)(f, "cmdTest").PerformClick()
            Assert.Equal("QUAVOVEX Contract Administrator: Connection test succeeded", Assert.Single(answer.Seen))
        End Using
        ' Nothing listens any more.
        Using answer As New ModalAnswerer(Sub(w) ModalAnswerer.Press(w, "OK"))
            ' Once VersionServer is disposed, the same click reports that it cannot connect.
            Ctl(Of Button)(f, "cmdTest").PerformClick()
            Assert.Equal("QUAVOVEX Contract Administrator: Unable to connect to remote server.", Assert.Single(answer.Seen))
        End Using
        ' After a failed test the button's caption is back to its normal text.
        Assert.Equal("Test Connection", Ctl(Of Button)(f, "cmdTest").Text)
        f.Close()
    End Sub

End Class
