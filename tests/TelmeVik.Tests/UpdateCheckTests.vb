Imports System.IO
Imports System.Reflection
Imports TelmeVik

Public Class UpdateCheckTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    <Fact>
    Public Sub UpdateCheck_StatusBarSaysAvailableUpToDateOrUnable()
        ' The service address (My.Settings) on a free port of this machine, where the stand-in answers.
        Dim intPort As Integer = FreePort()
        Dim settings As Configuration.ApplicationSettingsBase = GetType(frmMain).Assembly.GetType("TelmeVik.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("TelmeVik_myVersionWS_Service") = "http://127.0.0.1:" & intPort & "/Service.asmx"
        ' clsVersionCheck sends the key frmMain keeps after a granted licence; a placeholder stands
        ' in for it here only as the post-licence steps expect one (the licence check itself runs unchanged).
        CAFgenConsts.modPublicValues.LicenceKeyString = "placeholder"

        Dim running As New Version(Application.ProductVersion)
        Dim strFile As String = Path.GetTempFileName()
        WriteVersions(strFile, New Version(running.Major, running.Minor, running.Build, running.Revision + 1))
        Dim f As New frmMain
        Dim h As IntPtr = f.Handle
        Try
            Using server As New VersionServer(intPort, strFile)
                Assert.Equal("Software updates now available", CheckForUpdates(f))
                WriteVersions(strFile, running)
                Assert.Equal("You are up to date", CheckForUpdates(f))
            End Using
            ' Nothing listens any more: the check says so and the program goes on.
            Assert.Equal("Unable to check for updates", CheckForUpdates(f))
            Assert.True(Member(Of ToolStripMenuItem)(f, "mnuToolsCheckForUpdates2").Enabled)
        Finally
            f.Dispose()
            File.Delete(strFile)
        End Try
    End Sub

    ''' <summary>Runs frmMain's CheckForUpdates as the start-up does (on a task) and waits for the status bar.</summary>
    Private Shared Function CheckForUpdates(ByVal f As frmMain) As String
        Dim status As ToolStripDropDownButton = Member(Of ToolStripDropDownButton)(f, "tdbUpdates")
        status.Text = ""
        Dim check As MethodInfo = GetType(frmMain).GetMethod("CheckForUpdates", Flags)
        Task.Factory.StartNew(Sub() check.Invoke(f, Nothing))
        Dim until As Date = Now.AddSeconds(30)
        While status.Text = "" AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return status.Text
    End Function

    Private Shared Sub WriteVersions(ByVal strFile As String, ByVal v As Version)
        File.WriteAllText(strFile, "<Versions><Product><ID>TelmeVik</ID><Version>" & v.ToString() & "</Version><RequiredVersion>" & v.ToString() &
                          "</RequiredVersion><URLDownload>http://127.0.0.1/download</URLDownload><URLInfo>http://127.0.0.1/update</URLInfo></Product></Versions>")
    End Sub

    Private Shared Function Member(Of T)(ByVal f As Object, ByVal strName As String) As T
        Dim p As PropertyInfo = f.GetType.GetProperty(strName, Flags)
        Return CType(If(p IsNot Nothing, p.GetValue(f), f.GetType.GetField(strName, Flags).GetValue(f)), T)
    End Function

    Private Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

End Class
