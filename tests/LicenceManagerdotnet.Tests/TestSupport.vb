Imports System.Globalization
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Answers the dialogs the licence manager opens while a test waits on it: on each tick the top
''' visible form is handed to the test's script first; what the script leaves is answered as a user
''' who declines would: message boxes No/close, the subscription box No, the wizard Cancel.
''' Every message box text and every form type seen is recorded.
''' </summary>
Friend Class FormDriver
    Implements IDisposable

    Private WithEvents m_timer As New System.Windows.Forms.Timer With {.Interval = 150}
    Private ReadOnly m_script As Func(Of Form, Boolean)
    Private m_bPending As Boolean
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly FormsSeen As New List(Of String)

    Public Sub New(Optional ByVal script As Func(Of Form, Boolean) = Nothing)
        m_script = script
        m_timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        Dim top As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible Then top = f
        Next
        If top Is Nothing OrElse m_bPending Then Return
        ' Act outside the Tick handler: a dialog the action opens runs its own loop, and this timer
        ' does not tick again while its handler is still running.
        m_bPending = True
        top.BeginInvoke(New Action(Sub() Act(top)))
    End Sub

    Private Sub Act(ByVal top As Form)
        m_bPending = False
        If Not top.Visible Then Return
        Dim name As String = top.GetType().Name
        If TypeOf top IsNot frmLicenceViewer AndAlso (FormsSeen.Count = 0 OrElse FormsSeen(FormsSeen.Count - 1) <> name) Then FormsSeen.Add(name)
        If name.Contains("MessageBox") Then
            Messages.Add(FormText(top))
            top.DialogResult = DialogResult.No
            top.Close()
            Return
        End If
        If m_script IsNot Nothing AndAlso m_script(top) Then Return
        If TypeOf top Is frmLicenceMsgBox Then
            top.DialogResult = DialogResult.No
        ElseIf TypeOf top Is frmLicenceWizard Then
            ClickButton(top, "Cancel")
        End If
    End Sub

    ' The message of a message box form: its caption and every text it holds.
    Private Shared Function FormText(ByVal f As Form) As String
        Dim s As String = f.Text
        Dim t As Type = f.GetType()
        While t IsNot Nothing AndAlso t IsNot GetType(Form)
            For Each fi As FieldInfo In t.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
                If fi.FieldType Is GetType(String) Then s &= " | " & CStr(fi.GetValue(f))
            Next
            t = t.BaseType
        End While
        Return s
    End Function

    Public Shared Function FindControl(ByVal parent As Control, ByVal name As String) As Control
        Return parent.Controls.Find(name, True).FirstOrDefault()
    End Function

    Public Shared Function ClickButton(ByVal parent As Control, ByVal text As String) As Boolean
        For Each c As Control In parent.Controls
            Dim b As Button = TryCast(c, Button)
            If b IsNot Nothing AndAlso b.Text = text AndAlso b.Visible AndAlso b.Enabled Then
                b.PerformClick()
                Return True
            End If
            If ClickButton(c, text) Then Return True
        Next
        Return False
    End Function

    Public Function AllMessages() As String
        Return String.Join(vbLf, Messages)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        m_timer.Dispose()
    End Sub
End Class

''' <summary>
''' Runs the licence manager as the program does: English (UK) culture, and where a test gives a
''' store, a licenceSettings.config beside the running executable pointing at a store in a temporary
''' folder. Dispose removes the store, the settings file and the probe files, so nothing is left that
''' a start could use.
''' </summary>
Friend Class LicenceScene
    Implements IDisposable

    Public Const PRODUCT As String = "ContractAdministratorStandard"
    Private ReadOnly m_oldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "lmtest_" & Guid.NewGuid().ToString("N"))
    Public ReadOnly SettingsFile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Licences", "licenceSettings.config")
    ' The first-licence wizard's default store folder: Licences beside the licence manager's program files.
    Public ReadOnly DefaultStoreFolder As String = Path.Combine(Path.GetDirectoryName(GetType(clsLicenceManager).Assembly.Location), "Licences")
    Private m_bWroteSettings As Boolean

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Assert.False(File.Exists(SettingsFile), "a licence settings file is already set beside the test runner")
        Assert.Null(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\QUAVABEX Ltd.\LicenceManager"))
        Directory.CreateDirectory(Path.Combine(Root, "Licences"))
    End Sub

    ' The store path the way the licence manager builds it: drive \ directory \ file name.
    Public ReadOnly Property StorePath As String
        Get
            Return Root & "\Licences\LicStore.gzd"
        End Get
    End Property

    ''' <summary>A licence built in memory for this store and this machine, valid for a year.</summary>
    Public Function NewLicence() As clsLicence
        Dim now As Date = Date.Now
        Return New clsLicence With {
            .ProductID = "ContractAdministrator", .ServiceLevel = "Standard", .Seats = 1,
            .ExpiryDate = now.AddDays(365).ToString("dd/MM/yyyy HH:mm:ss"), .InceptionDate = now.ToString("dd/MM/yyyy HH:mm:ss"),
            .DateLastUsed = now.ToString("dd/MM/yyyy HH:mm:ss"), .IsStandalone = "false",
            .PathToLicence = StorePath, .LicenceFileDrive = Root, .LicenceFileDirectory = "Licences", .LicenceFileName = "LicStore.gzd",
            .HostComputerID = New clsLicenceManagerSettings().ReturnHostComputerId(StorePath)}
    End Function

    ''' <summary>Writes the licence into a new store and points the settings file at it.</summary>
    Public Sub WriteStore(ByVal licence As clsLicence)
        Call New clsLicenceManager(clsLicenceManager.Product.ContractAdministrator).CreateLicence(licence)
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
        m_bWroteSettings = True
        File.WriteAllText(SettingsFile, "<licenceSettings><drive><value>" & Root & "</value></drive><path><value>Licences</value></path>" &
                          "<fileName><value>LicStore.gzd</value></fileName><backupPath><value></value></backupPath></licenceSettings>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = m_oldCulture
        If m_bWroteSettings Then
            File.Delete(SettingsFile)
            Try
                Directory.Delete(Path.GetDirectoryName(SettingsFile))
            Catch ex As IOException
            End Try
        End If
        Directory.Delete(Root, True)
        If Directory.Exists(DefaultStoreFolder) Then Directory.Delete(DefaultStoreFolder, True)
        For Each probe As String In {Path.Combine(Path.GetTempPath(), "~QUAVOVEXLicMan.tmp"), Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "~QUAVOVEXLicMan.tmp"), "/~QUAVOVEXLicMan.tmp"}
            If File.Exists(probe) Then File.Delete(probe)
        Next
    End Sub
End Class
