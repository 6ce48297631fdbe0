Imports System.Globalization
Imports System.Threading
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Answers the windows that open while frmMain starts, on a timer: each tick hands the top visible
''' window to the test's script; what the script leaves is closed (Cancel / No / close), so a start
''' never waits on a window. The caption and type of every window seen is recorded.
''' </summary>
Friend Class WindowDriver
    Implements IDisposable

    Private WithEvents m_timer As New System.Windows.Forms.Timer With {.Interval = 150}
    Private ReadOnly m_script As Func(Of Form, Boolean)
    Private m_bPending As Boolean
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(ByVal script As Func(Of Form, Boolean))
        m_script = script
        m_timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        Dim top As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.GetType().Name <> "frmMain" AndAlso f.GetType().Name <> "frmSplashScreen" AndAlso f.GetType().Name <> "frmProgressBar" Then top = f
        Next
        If top Is Nothing OrElse m_bPending Then Return
        ' Act outside the Tick: a window the action opens runs its own loop.
        m_bPending = True
        top.BeginInvoke(New Action(Sub() Act(top)))
    End Sub

    Private Sub Act(ByVal top As Form)
        m_bPending = False
        If Not top.Visible Then Return
        Dim name As String = top.GetType().Name & ": " & top.Text
        If Seen.Count = 0 OrElse Seen(Seen.Count - 1) <> name Then Seen.Add(name)
        If m_script(top) Then Return
        If Not Click(top, "Cancel") Then top.Close()
    End Sub

    Public Shared Function Ctl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True).FirstOrDefault(), T)
    End Function

    ''' <summary>Clicks the visible, enabled button with this caption.</summary>
    Public Shared Function Click(ByVal parent As Control, ByVal text As String) As Boolean
        For Each c As Control In parent.Controls
            Dim b As Button = TryCast(c, Button)
            If b IsNot Nothing AndAlso b.Text.Replace("&", "") = text AndAlso b.Visible AndAlso b.Enabled Then
                b.PerformClick()
                Return True
            End If
            If Click(c, text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Answers a folder browser window (Mono's dialog form) with this folder and OK.</summary>
    Public Shared Function AnswerFolderBrowser(ByVal f As Form, ByVal folder As String) As Boolean
        Dim owner As Object = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f)
        Dim fbd As FolderBrowserDialog = TryCast(owner, FolderBrowserDialog)
        If fbd Is Nothing Then Return False
        fbd.SelectedPath = folder
        Return Click(f, "OK")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        m_timer.Dispose()
    End Sub
End Class

''' <summary>
''' frmMain made as the program makes it (its constructor shows the splash and reads the saved
''' settings), and the start-up steps of InitializeCustom that follow IsLicensed() run in the same
''' order by reflection. The licence check itself is not passed: frmMain's Load handler (which runs
''' InitializeCustom, licence check first) is unhooked, and nothing of the licence is set.
''' The settings the program keeps under HKCU\...\QUAVOVEX Contract Administrator are put back as
''' they were on Dispose.
''' </summary>
Friend Class StartBehindLicence
    Implements IDisposable

    Private Const ALL As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    Private Const KEY As String = "Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator"
    Private ReadOnly m_saved As Dictionary(Of String, Dictionary(Of String, Object)) = Snapshot(KEY)
    Private ReadOnly m_oldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelmeVik.Tests", Guid.NewGuid.ToString("N"))
    Public Main As TelmeVik.frmMain

    ''' <param name="objStorePath">The data store the program opens (HKCU ...\Paths\Datasource); Nothing for a first run.</param>
    Public Sub New(ByVal objStorePath As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        IO.Directory.CreateDirectory(Folder)
        Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(REGLOC_PATHS)
            If objStorePath Is Nothing Then k.DeleteValue("Datasource", False) Else k.SetValue("Datasource", objStorePath)
        End Using
        ' A new start shows the live jobs; the view a previous window chose lives on in the module.
        GetType(TelmeVik.frmMain).Assembly.GetType("TelmeVik.modPublicValues").GetField("g_intShowingJobsType").SetValue(Nothing, 0)
        ' Browsers of earlier starts are finalized first: Mono's engine-less WebBrowser (NullBrowser) keeps one static
        ' "initialized" flag that any browser's finalizer clears, and a browser of this start whose engine is first asked
        ' for after that has none (a NullReferenceException in Refresh when the start page's ShowDialog disables frmMain).
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Main = New TelmeVik.frmMain
        GetType(Form).GetEvent("Load").RemoveEventHandler(Main, [Delegate].CreateDelegate(GetType(EventHandler), Main, "frmMain_Load"))
        ' Shown comes once Load has ended (RunStart raises it there), not inside the Show that Load calls.
        GetType(Form).GetEvent("Shown").RemoveEventHandler(Main, [Delegate].CreateDelegate(GetType(EventHandler), Main, "frmMain_Shown"))
    End Sub

    Public Function [Call](ByVal name As String, ParamArray args() As Object) As Object
        Return Main.GetType().GetMethod(name, ALL).Invoke(Main, args)
    End Function

    Public Function Field(ByVal name As String) As Object
        Dim fi As FieldInfo = Main.GetType().GetField(name, ALL)
        Return If(fi IsNot Nothing, fi.GetValue(Main), Main.GetType().GetProperty(name, ALL).GetValue(Main))
    End Function

    ''' <summary>InitializeCustom after IsLicensed() (frmMain.Initialization.vb), step by step.</summary>
    Public Function RunStart() As Boolean
        Dim modMethods As Type = Main.GetType().Assembly.GetType("TelmeVik.modPublicMethods")
        Dim modValues As Type = Main.GetType().Assembly.GetType("TelmeVik.modPublicValues")
        modValues.GetField("ROOT_NAME_SPACE", ALL).SetValue(Nothing, Main.GetType().Assembly.GetName.Name)
        [Call]("SetServiceLevel")
        modMethods.GetMethod("InitializeGlobalValues", ALL).Invoke(Nothing, Nothing)
        Task.Factory.StartNew(Sub() [Call]("CheckForUpdates"))
        If Not CBool([Call]("SetDatabase", DataSourceLocation, True)) Then Return False
        CType(Field("ProjectStore"), CAFProjectStore.ProjectStore).Connect(DataSourceLocation)
        [Call]("InitializeBuilderView")
        [Call]("InitializeGuidanceView")
        Application.UseWaitCursor = True
        Main.Cursor = Cursors.WaitCursor
        [Call]("loadTheme", SynoNia.ColourPalette.GlobalPallette)
        For Each s As String In {"SetViewSizes", "WriteLicenceText", "InitToolTips", "DoGreyOuts"}
            [Call](s)
        Next
        Main.Show()
        For Each s As String In {"SetWindowSize", "LoadPanelSizes", "ShowAllJobs", "HideSplashScreen"}
            [Call](s)
        Next
        [Call]("frmMain_Shown", Main, EventArgs.Empty)
        Pump(1500)
        Return True
    End Function

    ''' <summary>The contract references the job list shows.</summary>
    Public Function JobList() As List(Of String)
        Dim dgv As DataGridView = WindowDriver.Ctl(Of DataGridView)(WindowDriver.Ctl(Of Control)(Main, "UcJobExplorer1"), "dgv")
        Return dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("ContractReference").Value)).ToList()
    End Function

    Public Shared Sub Pump(ByVal ms As Integer)
        Dim t As Date = Date.Now.AddMilliseconds(ms)
        While Date.Now < t
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Private Shared Function Snapshot(ByVal path As String) As Dictionary(Of String, Dictionary(Of String, Object))
        Dim all As New Dictionary(Of String, Dictionary(Of String, Object))
        Using k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(path)
            If k Is Nothing Then Return all
            all(path) = k.GetValueNames.ToDictionary(Function(n) n, Function(n) k.GetValue(n))
            For Each s As String In k.GetSubKeyNames
                For Each kv In Snapshot(path & "\" & s)
                    all.Add(kv.Key, kv.Value)
                Next
            Next
        End Using
        Return all
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        TelmeVik.SplashScreenManager.Close()
        Main.Dispose()
        Application.UseWaitCursor = False
        Thread.CurrentThread.CurrentCulture = m_oldCulture
        ' Every value of the program's settings back as it was (keys the start made stay, emptied:
        ' Mono's registry writes a key's file again later and fails if its folder has gone).
        For Each path As String In Snapshot(KEY).Keys
            Using k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(path, True)
                For Each n As String In k.GetValueNames.Except(If(m_saved.ContainsKey(path), m_saved(path).Keys, Enumerable.Empty(Of String)))
                    k.DeleteValue(n)
                Next
            End Using
        Next
        For Each kv In m_saved
            Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(kv.Key)
                For Each v In kv.Value
                    k.SetValue(v.Key, v.Value)
                Next
            End Using
        Next
        ' The files the licence manager writes to test where it may write.
        For Each probe As String In {IO.Path.Combine(IO.Path.GetTempPath(), "~QUAVOVEXLicMan.tmp"), IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "~QUAVOVEXLicMan.tmp")}
            If IO.File.Exists(probe) Then IO.File.Delete(probe)
        Next
        Try
            IO.Directory.Delete(Folder, True)
        Catch ex As IO.IOException
        End Try
    End Sub
End Class
