Imports System.IO
Imports CAFgenConsts.modPublicValues

''' <summary>The update check behind the licence: frmMain's start asks the version service (the stand-in here) and the status bar tells.</summary>
<Collection("frmMain")>
Public Class UpdateCheckTests

    <Fact>
    Public Sub Start_ChecksForUpdates_AvailableUpToDateOrUnable_UpdatePageAsksFirst()
        ' The service address (My.Settings) on a free port of this machine, where the stand-in answers.
        Dim intPort As Integer = FreePort()
        Dim settings As Configuration.ApplicationSettingsBase = GetType(TelmeVik.frmMain).Assembly.GetType("TelmeVik.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("TelmeVik_myVersionWS_Service") = "http://127.0.0.1:" & intPort & "/Service.asmx"
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "TelmeVik.Tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strDir)
        Dim strVersions As String = Path.Combine(strDir, "versions.xml")
        Dim running As New Version(Application.ProductVersion)
        WriteVersions(strVersions, New Version(running.Major, running.Minor, running.Build, running.Revision + 1))
        Dim strStore As String = NewStore(strDir)
        ' clsVersionCheck sends the key frmMain keeps after a granted licence (frmMain.LicensingAndDataSource.vb); a placeholder
        ' stands in for it only as the post-licence start-up steps expect one. The licence check is not passed.
        Dim strOldKey As String = LicenceKeyString
        LicenceKeyString = "placeholder"
        Try
            Using server As New VersionServer(intPort, strVersions), s As New StartBehindLicence(strStore)
                Dim status As ToolStripDropDownButton = CType(s.Field("tdbUpdates"), ToolStripDropDownButton)
                status.Text = ""
                Using d As New WindowDriver(Function(f) False)
                    Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                End Using
                Assert.Equal("Software updates now available", WaitFor(status))
                WriteVersions(strVersions, running)
                Assert.Equal("You are up to date", CheckAgain(s, status))
                server.Dispose()
                Assert.Equal("Unable to check for updates", CheckAgain(s, status))
                Assert.True(s.Main.Visible)

                ' Tools > Check For Updates and the status bar's menu ask first (frmUpdConfirm); Cancel opens no page.
                ' (OK starts a browser on the update page: left untested.)
                Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain")
                    k.SetValue("Online Update Prompt", "True")
                End Using
                For Each strItem As String In {"mnuToolsCheckForUpdates2", "mnuCheckUpdates"}
                    Using d As New WindowDriver(Function(f) False)
                        CType(s.Field(strItem), ToolStripMenuItem).PerformClick()
                        Assert.Equal({"frmUpdConfirm: QUAVOVEX Contract Administrator"}, d.Seen)
                    End Using
                Next
            End Using
        Finally
            LicenceKeyString = strOldKey
            Directory.Delete(strDir, True)
        End Try
    End Sub

    ''' <summary>The service lists a product this program doesn't know (one added since) before its own: its own entry is still read.</summary>
    <Fact>
    Public Sub VersionCheck_UnknownProductListedFirst_OwnVersionRead()
        Dim intPort As Integer = FreePort()
        Dim settings As Configuration.ApplicationSettingsBase = GetType(TelmeVik.frmMain).Assembly.GetType("TelmeVik.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("TelmeVik_myVersionWS_Service") = "http://127.0.0.1:" & intPort & "/Service.asmx"
        Dim strVersions As String = Path.GetTempFileName()
        File.WriteAllText(strVersions, "<Versions><Product><ID>NewProduct</ID><Version>1.0.0.0</Version></Product><Product><ID>TelmeVik</ID><Version>9.8.7.6</Version></Product></Versions>")
        Dim strOldKey As String = LicenceKeyString
        LicenceKeyString = "placeholder"
        Try
            Using server As New VersionServer(intPort, strVersions)
                Assert.Equal("9.8.7.6", New TelmeVik.clsVersionCheck(TelmeVik.clsVersionCheck.enuProductNames.TelmeVik).CurrentVersionNo)
            End Using
        Finally
            LicenceKeyString = strOldKey
            File.Delete(strVersions)
        End Try
    End Sub

    ''' <summary>Runs CheckForUpdates again as the start runs it (on a task) and waits for the status bar.</summary>
    Private Shared Function CheckAgain(ByVal s As StartBehindLicence, ByVal status As ToolStripDropDownButton) As String
        status.Text = ""
        Task.Factory.StartNew(Sub() s.Call("CheckForUpdates"))
        Return WaitFor(status)
    End Function

    Private Shared Function WaitFor(ByVal status As ToolStripDropDownButton) As String
        Dim until As Date = Now.AddSeconds(30)
        While status.Text = "" AndAlso Now < until
            StartBehindLicence.Pump(50)
        End While
        Return status.Text
    End Function

    Private Shared Sub WriteVersions(ByVal strFile As String, ByVal v As Version)
        File.WriteAllText(strFile, "<Versions><Product><ID>TelmeVik</ID><Version>" & v.ToString() & "</Version><RequiredVersion>" & v.ToString() &
                          "</RequiredVersion><URLDownload>http://127.0.0.1/download</URLDownload><URLInfo>http://127.0.0.1/update</URLInfo></Product></Versions>")
    End Sub

    ''' <summary>A new data store with its issuer, for the start to open.</summary>
    Private Shared Function NewStore(ByVal strDir As String) As String
        Dim strStore As String = Path.Combine(strDir, "CAFtab.cadb")
        Dim objIssuer As New CaltaDor.ContactType
        objIssuer.AddGlobalID(New Altova.Types.SchemaString(Guid.NewGuid.ToString))
        objIssuer.AddCompanyRole(New CaltaDor.Role(STR_ROLENAME_ISSUER))
        objIssuer.AddCompanyName(New Altova.Types.SchemaString("Issuer Ltd"))
        DataSourceLocation = strStore
        Using ps As New CAFProjectStore.ProjectStore
            Assert.True(ps.CreateNewDatabase(strStore, objIssuer))
        End Using
        Return strStore
    End Function

    Private Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

End Class
