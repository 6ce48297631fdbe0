Imports System.Reflection
Imports CAFProjectStore

''' <summary>
''' Answers the modal windows a job opens, as the user would: each window that appears is noted
''' (caption and, for a message box, its text) and handed to the answer given.
''' </summary>
Friend Class ModalAnswerer
    Implements IDisposable

    Private ReadOnly m_timer As New Timer With {.Interval = 100}
    Private ReadOnly m_forms As New HashSet(Of Form)
    Private ReadOnly m_answer As Action(Of Form)
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(ByVal answer As Action(Of Form))
        m_answer = answer
        For Each f As Form In Application.OpenForms
            m_forms.Add(f)
        Next
        AddHandler m_timer.Tick, AddressOf OnTick
        m_timer.Start()
    End Sub

    Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso m_forms.Add(f) Then
                Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(f.Text & ": " & If(text Is Nothing, f.GetType.Name, CStr(text.GetValue(f))))
                m_answer(f)
            End If
        Next
    End Sub

    ''' <summary>Clicks the button with this caption (any window without one is closed).</summary>
    Public Shared Sub Press(ByVal f As Form, ByVal caption As String)
        Dim b As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = caption)
        If b Is Nothing Then f.Close() Else b.PerformClick()
    End Sub

    ''' <summary>Types a file name into a Save As window and saves.</summary>
    Public Shared Sub SaveAs(ByVal f As Form, ByVal fileName As String)
        f.Controls.OfType(Of ComboBox)().ElementAt(1).Text = fileName
        Press(f, "Save")
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        m_timer.Dispose()
    End Sub
End Class

''' <summary>Data stores made by TelmeVik's own code, and frmMain driven as the user drives it.</summary>
Friend Module Tools

    ''' <summary>A new data store (CAFtab.cadb in a new folder), made with ProjectStore.CreateNewDatabase.</summary>
    Function NewStore() As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "ValraTor.Tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Dim strPath As String = IO.Path.Combine(strDir, "CAFtab.cadb")
        Dim objIssuer As New CaltaDor.ContactType
        objIssuer.AddGlobalID(New Altova.Types.SchemaString(Guid.NewGuid.ToString))
        objIssuer.AddCompanyRole(New CaltaDor.Role(CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER))
        objIssuer.AddCompanyName(New Altova.Types.SchemaString("Test Issuer"))
        Using ps As New ProjectStore
            Assert.True(ps.CreateNewDatabase(strPath, objIssuer))
        End Using
        Return strPath
    End Function

    ''' <summary>Adds a job to the store (as TelmeVik's New Job does) and returns its ID.</summary>
    Function NewJob(ByVal strPath As String) As String
        Dim strID As String = Guid.NewGuid.ToString
        Using ps As New ProjectStore
            ps.Connect(strPath)
            ps.GetProjects(ProjectStore.JobType.Normal)
            Dim objProject As New CaltaDor.ProjectType
            Dim objContract As New CaltaDor.ContractType2
            Dim objWorks As New CaltaDor.ContactType
            objProject.AddProjectID(New Altova.Types.SchemaString(strID))
            objContract.AddGUID(New Altova.Types.SchemaString(Guid.NewGuid.ToString))
            objContract.AddReference(New Altova.Types.SchemaString("J1"))
            objContract.AddIsDemoJob(New Altova.Types.SchemaBoolean(False))
            objContract.AddIsArchivedJob(New Altova.Types.SchemaBoolean(False))
            objContract.AddLastEdited(New Altova.Types.SchemaDateTime(Now.ToLongTimeString))
            objWorks.AddCompanyName(New Altova.Types.SchemaString("Works"))
            objContract.AddWorks(objWorks)
            objProject.AddContract(objContract)
            ps.CreateNewJob(objProject)
            ps.Disconnect()
        End Using
        Return strID
    End Function

    ''' <summary>Checks the job out for editing, as TelmeVik does when a user opens it.</summary>
    Sub CheckOut(ByVal strPath As String, ByVal strID As String, ByVal strUser As String, ByVal strMachine As String)
        Using ps As New ProjectStore
            ps.Connect(strPath)
            Assert.NotNull(ps.CheckOutProject(strID, strUser, strMachine))
            ps.Disconnect()
        End Using
    End Sub

    ''' <summary>The store the program opens at start: the path it saved last time (HKCU ...\Paths\Datasource).</summary>
    Sub SetSavedStore(ByVal objPath As Object)
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CAFgenConsts.modPublicValues.REGLOC_PATHS)
            If objPath Is Nothing Then key.DeleteValue("Datasource", False) Else key.SetValue("Datasource", objPath)
        End Using
    End Sub

    Function SavedStore() As Object
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CAFgenConsts.modPublicValues.REGLOC_PATHS)
            Return key.GetValue("Datasource")
        End Using
    End Function

    ''' <summary>Starts the program's window (frmMain, the startup form).</summary>
    Function OpenMain() As ValraTor.frmMain
        Dim f As New ValraTor.frmMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Function Ctl(Of T As Control)(ByVal f As Form, ByVal strName As String) As T
        Return CType(f.Controls.Find(strName, True)(0), T)
    End Function

    ''' <summary>Clicks one of the window's tabs (labels).</summary>
    Sub ClickTab(ByVal f As Form, ByVal strName As String)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of Label)(f, strName), {EventArgs.Empty})
    End Sub

    Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

End Module
